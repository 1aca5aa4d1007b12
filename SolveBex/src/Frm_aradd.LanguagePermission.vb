' Sets up this entry form around a size mode, language files and user permissions. Formsizemode
' picks one of two hard-coded layouts from the shared myFormSize value. SetLanguage and
' SetLanguageFHD read comma-separated text files to relabel controls, and SetLanguage also fills
' the message fields used elsewhere. If SetLanguage has not filled mErrorMsg, CleckPermission's
' error box shows only the exception text. CleckPermission opens a provider-specific connection,
' reads the user's row for this form, and disables toolbar actions or closes the form. Key
' handlers map Enter, arrows and function keys to focus moves and form actions, and ClearText
' resets every entry field for a new document.
Imports System.Data.OleDb

Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the exact values "ORG" and "FHD" change anything, and any other value leaves the
    ''' designer layout in place. FHD shifts the whole footer down by the grid's extra height. The
    ''' grid grows from 255 to 525 pixels, 270 more, so BtnAddItem moves from y 456 to 726.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New System.Drawing.Size(978, 255)
            BtnAddItem.Location = New System.Drawing.Point(10, 456)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 456)
            LbOldmoney.Location = New System.Drawing.Point(76, 462)
            TxtOldmoney.Location = New System.Drawing.Point(169, 459)
            LbNewmoney.Location = New System.Drawing.Point(356, 462)
            TxtNewmoney.Location = New System.Drawing.Point(433, 459)
            LbNewdiff.Location = New System.Drawing.Point(618, 462)
            TxtNewdiff.Location = New System.Drawing.Point(661, 458)
            LbNewtax.Location = New System.Drawing.Point(829, 461)
            TxtNewtax.Location = New System.Drawing.Point(865, 458)
            LbNewall.Location = New System.Drawing.Point(76, 488)
            TxtNewall.Location = New System.Drawing.Point(169, 485)
            TxtTotalamount.Location = New System.Drawing.Point(309, 485)
            TxtTotaltrade.Location = New System.Drawing.Point(410, 485)
            TxtTotaltax.Location = New System.Drawing.Point(505, 485)
            TxtTotalall.Location = New System.Drawing.Point(593, 484)
            TxtTotalnovat.Location = New System.Drawing.Point(691, 485)

        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(978, 525)
            BtnAddItem.Location = New System.Drawing.Point(10, 726)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 726)
            LbOldmoney.Location = New System.Drawing.Point(76, 732)
            TxtOldmoney.Location = New System.Drawing.Point(169, 729)
            LbNewmoney.Location = New System.Drawing.Point(356, 732)
            TxtNewmoney.Location = New System.Drawing.Point(433, 729)
            LbNewdiff.Location = New System.Drawing.Point(618, 732)
            TxtNewdiff.Location = New System.Drawing.Point(661, 728)
            LbNewtax.Location = New System.Drawing.Point(829, 731)
            TxtNewtax.Location = New System.Drawing.Point(865, 728)
            LbNewall.Location = New System.Drawing.Point(76, 758)
            TxtNewall.Location = New System.Drawing.Point(169, 755)
            TxtTotalamount.Location = New System.Drawing.Point(309, 755)
            TxtTotaltrade.Location = New System.Drawing.Point(410, 755)
            TxtTotaltax.Location = New System.Drawing.Point(505, 755)
            TxtTotalall.Location = New System.Drawing.Point(593, 754)
            TxtTotalnovat.Location = New System.Drawing.Point(691, 755)

            ' Only the FHD pass presets the search date range to today and loads the FHD language
            ' file before SetTempSeek runs.
            Me.TxtBeginday.DateTime = Date.Now
            Me.TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder and dispatches each line by its
    ''' first comma-separated field, the control-type code. If the file is missing, the method
    ''' returns and the designer text stays as it is.
    ''' </summary>
    Private Sub SetLanguage()
        Dim FILE_NAME As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim fstrin As System.IO.StreamReader
        Dim strin As String

        If System.IO.File.Exists(FILE_NAME) = False Then
            Exit Sub
        Else
            fstrin = System.IO.File.OpenText(FILE_NAME)
            Try

                ' The three combos are emptied before reading, so their items come only from CMB
                ' lines. A file that exists but has no CMB lines leaves them empty.
                ComboArpricetype.Items.Clear()
                ComboSaletype.Items.Clear()
                ComboTaxtype.Items.Clear()
                strin = fstrin.ReadLine
                Do Until strin Is Nothing
                    Dim KeyStr() As String
                    Dim CtlType As String
                    KeyStr = Split(strin, ",")

                    CtlType = Trim(KeyStr(0))
                    If CtlType = "LAB" Or CtlType = "BTN" Or CtlType = "CHB" _
                       Or CtlType = "TOT" Or CtlType = "GRB" Or CtlType = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, KeyStr)
                    End If
                    If CtlType = "RBT" Then
                        ShowLangRadio(Me, TabControl, KeyStr)
                    End If
                    If CtlType = "CMB" Then
                        ShowLangCombo(Me, TabControl, KeyStr)
                    End If
                    If CtlType = "FRM" Then
                        ShowLangForm(Me, KeyStr)
                    End If
                    If CtlType = "TST" Or CtlType = "TSP" Then
                        ShowLangToolStrip(Me, KeyStr)
                    End If
                    If CtlType = "GRD" Then
                        ShowLangGrid(Me, GridView, KeyStr)
                    End If
                    ' The second field chooses which message variable receives the text, so a MSG
                    ' line needs at least two fields. For example, a line starting "MSG,WAN3"
                    ' fills mWarningMsg3. Unknown keys are ignored, and a repeated key keeps the
                    ' last line's text.
                    If CtlType = "MSG" Then
                        If KeyStr(1) = "ADD" Then mAddMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "EDT" Then mEditMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN10" Then mWarningMsg10 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN11" Then mWarningMsg11 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "WAN12" Then mWarningMsg12 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "DUP" Then mDupMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(KeyStr(1), KeyStr)
                        If KeyStr(1) = "ARD" Then mArMsg = ShowLangMSG(KeyStr(1), KeyStr)
                    End If
                    strin = fstrin.ReadLine
                    ' Strings.Trim turns Nothing into an empty string, so this check ends the loop
                    ' both at end of file and at the first blank or whitespace-only line. Any
                    ' lines after a blank line are never read.
                    If Trim(strin).Length = 0 Then Exit Do

                Loop
                fstrin.Close()

            Finally
                ' Runs whether or not a helper throws, so the reader is released and any exception
                ' still reaches the caller.
                If Not fstrin Is Nothing Then fstrin.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same line format from Language\&lt;form name&gt;FHD.ns, but targets TabControlFHD
    ''' and GridViewSeekaradd. It does not clear combos and ignores MSG lines, so message text comes
    ''' only from SetLanguage.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim FILE_NAME As String
        Dim i As Integer = 0
        Dim sOldGrid As String = ""
        Dim fstrin As System.IO.StreamReader
        Dim strin As String
        FILE_NAME = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If System.IO.File.Exists(FILE_NAME) = False Then
            Exit Sub
        Else
            fstrin = System.IO.File.OpenText(FILE_NAME)
            Try
                strin = fstrin.ReadLine
                Do Until strin Is Nothing
                    Dim KeyStr() As String
                    Dim CtlType As String
                    KeyStr = Split(strin, ",")

                    CtlType = Trim(KeyStr(0))
                    If CtlType = "LAB" Or CtlType = "BTN" Or CtlType = "CHB" _
                       Or CtlType = "TOT" Or CtlType = "GRB" Or CtlType = "TAB" Then
                        ShowLangText(Me, TabControlFHD, ToolTip, KeyStr)
                    End If
                    If CtlType = "RBT" Then
                        ShowLangRadio(Me, TabControlFHD, KeyStr)
                    End If
                    If CtlType = "CMB" Then
                        ShowLangCombo(Me, TabControlFHD, KeyStr)
                    End If
                    If CtlType = "FRM" Then
                        ShowLangForm(Me, KeyStr)
                    End If
                    If CtlType = "TST" Or CtlType = "TSP" Then
                        ShowLangToolStrip(Me, KeyStr)
                    End If
                    If CtlType = "GRD" Then
                        ShowLangGrid(Me, GridViewSeekaradd, KeyStr)
                    End If
                    strin = fstrin.ReadLine
                    If Trim(strin).Length = 0 Then Exit Do
                Loop
                fstrin.Close()

            Finally
                If Not fstrin Is Nothing Then fstrin.Dispose()
            End Try
        End If
    End Sub

    Private Sub CleckPermission()

        ' Code 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. The later code works
        ' with any of them through the shared myConn and myCmd fields.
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

        Dim strSql As String = ""
        Dim sForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '//Check permission
            Dim sUserParam As String = "@Usercode"
            Dim sFormParam As String = "@Formname"
            ' OleDb binds "?" placeholders by position, not by name. That is why the user
            ' parameter must be added before the form parameter, matching their order in the SQL.
            If myDatabasetype = 0 Then
                sUserParam = "?"
                sFormParam = "?"
            End If
            strSql = "Select * From Permission Where Usercode=" & sUserParam & " "
            strSql &= "And Formname=" & sFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                ' Late-bound Object parameters let one block serve all three providers. Prefixing
                ' "" turns a Nothing user code or form name into an empty string.
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                prmUser.Value = "" & myUserCode
                .Parameters.Add(prmUser)
                Dim prmForm As Object = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                prmForm.Value = "" & sForm
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used. With no row, the permission fields keep their
            ' earlier values and no toolbar item is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Flags are upper-cased before comparison, so "n" counts as "N". Save stays
                ' enabled while either add or edit is allowed. For example, Canadd "Y" with
                ' Canedit "n" leaves Save on.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is queued on the form's message loop instead of being called directly.
                    ' The form is therefore closed after the current call, such as a load handler,
                    ' returns.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If

            ' Also reached after the early close in the Canopen branch. Closing an already closed
            ' ADO.NET connection does nothing.
            myConn.Close()
        Catch ex As Exception
            ' The exception is shown and the connection closed, so a failed permission check
            ' leaves the toolbar fully enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down arrow send Tab to move focus forward, and Up arrow sends Shift+Tab to move
    ''' back. SendWait waits for the keystroke to be processed before the handler continues.
    ''' </summary>
    Private Sub Frm_aradd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        ' The letter passed to PrintData is the only difference between F5 and F6.
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        ' F12 rewrites the window title through SwitchMode, so the title carries the mode text
        ' that SetMode and SwitchMode produce.
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)

        ' In Visual Basic, = binds tighter than And, so this means Ctrl held together with the L
        ' key.
        If e.Control And e.KeyCode = Keys.L Then
            ' The language editor gets this form's name through the shared myFormParameterStrA. It
            ' opens at the stored screen point in ORG mode and centred in FHD mode, and is
            ' disposed once the dialog closes.
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim myForm As New Frm_language
                If myFormSize = "ORG" Then
                    myForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myForm.StartPosition = FormStartPosition.CenterScreen
                End If
                myForm.ShowDialog()
                myForm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_aradd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the carriage-return character as handled after KeyDown has already moved focus, so
        ' no control also acts on that Enter.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form for a new document in Add mode. Both date pickers take myTransday, so the
    ''' dates stay the same across documents unless the working-round flag resets them.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' When myWorkround is "N", the date returns to today and the round code is cleared. Any
        ' other value keeps the previous transaction date and round.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If

        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtSaledoc.Text = ""
        TxtSaleday.DateTime = myTransday
        TxtTaxdoc.Text = ""

        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtAremail.Text = ""
        TxtArtel.Text = ""
        TxtArfax.Text = ""
        LbArtaxid.Text = ""
        LbArbranchcode.Text = ""

        ComboArpricetype.Text = myPricetype
        ' Setting index 0 needs the sale-type combo to hold at least one item, which depends on
        ' what SetLanguage loaded.
        ComboSaletype.SelectedIndex = 0
        ' mySetTax is one-based. A value of 1 selects the first tax type, and 0 gives index -1,
        ' which leaves the combo with no selection.
        ComboTaxtype.SelectedIndex = mySetTax - 1
        TxtTaxrate.Value = myTaxrate
        TxtReason.Text = ""

        TxtTotalamount.Value = 0
        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalall.Value = 0

        TxtOldmoney.Value = 0
        TxtNewmoney.Value = 0
        TxtNewdiff.Value = 0
        TxtNewtax.Value = 0
        TxtNewall.Value = 0
        TxtTotalnovat.Value = 0

        TxtComments.Text = ""

        SetTemp()
        SetTempSN()
        TxtDocno.Focus()
    End Sub

End Class
