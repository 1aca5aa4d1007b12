' Handles form-level setup for Frm_apcode: translated captions and messages read from per-form
' text files under the Language folder, control sizes for the "ORG" and "FHD" layouts, the current
' user's Permission row that can disable toolbar buttons or close the form, keyboard shortcuts,
' and resetting the entry fields. The myDatabasetype field (0, 1, 2) picks OleDb, SQL Server or
' MySQL objects, and the shared myConn, myCmd and myAdapter fields are rebuilt and reopened on
' each call. Messages such as mErrorMsg, filled by SetLanguage, prefix the error boxes the other
' methods show, so they only carry translated text once SetLanguage has run.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any myFormSize other than "ORG" or "FHD" leaves the form and grids at their current sizes.
    ''' FHD mode also shows TabControlFHD and loads its own language file and seek grid.
    ''' </summary>
    Private Sub Formsizemode()
        Select Case myFormSize
            Case "ORG"
                Me.Size = New System.Drawing.Size(1020, 615)
                TabControlFHD.Visible = False
                GridControl.Size = New System.Drawing.Size(974, 174)
                GridControlContact.Size = New System.Drawing.Size(976, 462)
                WebBrowser.Size = New System.Drawing.Size(980, 462)
                GridControlApdoclink.Size = New System.Drawing.Size(976, 423)
            Case "FHD"
                Me.Size = New System.Drawing.Size(1755, 880)
                TabControlFHD.Visible = True
                Call SetLanguageFHD()
                Call SetTempSeek()
                GridControl.Size = New System.Drawing.Size(974, 439)
                GridControlContact.Size = New System.Drawing.Size(976, 725)
                WebBrowser.Size = New System.Drawing.Size(980, 729)
                GridControlApdoclink.Size = New System.Drawing.Size(976, 688)
        End Select
    End Sub

    ''' <summary>
    ''' Each line of &lt;FormName&gt;.ns is comma-separated, and its first field is a tag that
    ''' routes the whole split line to a helper. For example, "MSG,ERR,..." stores the text that
    ''' ShowLangMSG builds into mErrorMsg. A missing file leaves every caption and message
    ''' unchanged.
    ''' </summary>
    Private Sub SetLanguage()
        Dim language As String

        language = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(language) Then
            Exit Sub
        End If

        Dim fs As StreamReader = File.OpenText(language)
        Dim words() As String
        Dim id As String
        Try
            Dim currentLine As String
            ' These three lists are emptied before the file is read, so reloading the language
            ' does not duplicate their items.
            ComboAplevel.Items.Clear()    'Clear Before reload
            ComboApsex.Items.Clear()    'Clear Before reload
            RpApphonetype.Items.Clear()
            currentLine = fs.ReadLine()
            Do Until currentLine Is Nothing

                words = Split(currentLine, ",")
                id = Trim(words(0))

                ' Unknown tags fall through every branch and the line is skipped.
                If id = "LAB" Or id = "BTN" Or id = "CHB" Or id = "TOT" Or id = "GRB" Or id = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, words)
                ElseIf id = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, words)
                ElseIf id = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, words)
                ElseIf id = "FRM" Then
                    Call ShowLangForm(Me, words)
                ElseIf id = "TST" Or id = "TSP" Then
                    Call ShowLangToolStrip(Me, words)
                ElseIf id = "GRD" Then
                    Call ShowLangGrid(Me, GridView, words)
                ElseIf id = "GRDT" Then
                    Call ShowLangGrid(Me, GridViewContact, words)
                ElseIf id = "GRDL" Then
                    Call ShowLangGrid(Me, GridViewApdoclink, words)
                ElseIf id = "GRDRPP" Then
                    Call ShowLangRpComboEdit(Me, RpApphonetype, words)
                ElseIf id = "MSG" Then
                    ' The second field picks which message variable is filled. A MSG line with any
                    ' other code is ignored.
                    If words(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "CLP" Then
                        mDeletePicture = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If
                End If

                ' VB's Trim turns Nothing into an empty string, so this check also stops the loop
                ' at end of file. It ends reading at the first blank line as well, so any lines
                ' after a blank line are never applied.
                currentLine = fs.ReadLine()
                ' Loop until the end of the file is reached.
                If Trim(currentLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            fs.Close()
        Finally
            If Not fs Is Nothing Then
                DirectCast(fs, IDisposable).Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Works like SetLanguage but reads &lt;FormName&gt;FHD.ns and targets TabControlFHD. Its GRD
    ''' lines go to GridViewSeekapcode, and it recognises no MSG or extra grid tags. It runs after
    ''' SetLanguage when Formsizemode selects FHD, so its captions override the standard ones.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim language As String
        Dim words() As String
        Dim i As Integer = 0
        Dim id, textname As String
        textname = ""
        language = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(language) Then
            Exit Sub
        End If

        Dim fs As StreamReader = File.OpenText(language)
        Try
            Dim currentLine As String
            currentLine = fs.ReadLine()
            Do Until currentLine Is Nothing
                words = Split(currentLine, ",")
                id = Trim(words(0))

                If id = "LAB" Or id = "BTN" Or id = "CHB" Or id = "TOT" Or id = "GRB" Or id = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, words)
                ElseIf id = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, words)
                ElseIf id = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, words)
                ElseIf id = "FRM" Then
                    Call ShowLangForm(Me, words)
                ElseIf id = "TST" Or id = "TSP" Then
                    Call ShowLangToolStrip(Me, words)
                ElseIf id = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekapcode, words)
                End If

                currentLine = fs.ReadLine()
                ' Loop until the end of the file is reached.
                If Trim(currentLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            fs.Close()
        Finally
            If Not fs Is Nothing Then
                DirectCast(fs, IDisposable).Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the row for myUserCode and this form's name in Permission. Only the first matching
    ''' row is read. A "N" flag, compared case-insensitively after ToUpper, disables the matching
    ''' toolbar button. When no row matches, every control stays enabled.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mSQL As String = ""
        Dim mFormname As String
        Dim myDr As OleDbDataReader
        Dim mySdr As SqlDataReader
        Dim myCdr As MySqlDataReader
        Dim mUserParam As String = "@Usercode"

        mFormname = Me.Name
        If myDatabasetype = 0 Then
            ' OleDb uses positional "?" placeholders, so the parameter added below under the name
            ' "@Usercode" binds by position there. SQL Server and MySQL bind by the name.
            mUserParam = "?"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQL = "Select * From Permission Where Usercode=" & mUserParam & " "
            mSQL = mSQL & "And Formname='" & mFormname & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)

                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row and returns False when none match, and HasRows then
            ' guards the field reads.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled if either add or edit is allowed. For example, Canadd "N"
                ' with Canedit "Y" keeps it usable.
                If mCanadd = "N" And mCanedit = "N" Then 'do not allow add or edit
                    ToolStripSave.Enabled = False
                End If

                If mCandelete = "N" Then 'do not allow delete
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then 'do not allow print
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then 'do not allow design
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then 'do not allow open this form
                    myConn.Close()
                    ' BeginInvoke queues Close to run after the current message finishes, so the
                    ' form can be closed even while it is still loading.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is empty unless the language file supplied an ERR message, in which case
            ' only the exception text shows.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down act like Tab, and Up like Shift+Tab, so the keyboard moves through the
    ''' fields. F2 to F9 map to save, delete, clear, print ("P"), design ("D"), map and close.
    ''' </summary>
    Private Sub Frm_apcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim myLanguage As Frm_language
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F7 Then
            Call Seekmap()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then 'Except Simple Standard
                myFormParameterStrA = Me.Name
                myLanguage = New Frm_language
                If myFormSize = "ORG" Then
                    myLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                myLanguage.ShowDialog()
                myLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_apcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character that KeyDown has already turned into a Tab, so the
        ' character itself is not processed further.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ClearMap()
        WebBrowser.Stop()
    End Sub
    Private Sub ClearPicture()
        If Not Me.Picture.Image Is Nothing Then
            Me.Picture.Image.Dispose()
            Me.Picture.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Resets every field to a blank "Add" state. mChkLoop is False during the reset, but
    ''' SetTempphone's Finally sets it True again before SetTempcontact and SetTempdoclink run, and
    ''' it is set True once more at the end.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        Call ClearPicture()
        Me.Text = SetMode(mFormtext, "Add")
        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApcallname.Text = ""
        Call SetApgroupcode()
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtApdocaddr1.Text = ""
        TxtApdocaddr2.Text = ""
        TxtApemail.Text = ""
        TxtApwebsite.Text = ""
        TxtApbirthday.Text = ""
        ' Index 0 requires each combo to hold at least one item at this point.
        ComboApsex.SelectedIndex = 0
        ComboAplevel.SelectedIndex = 0
        TxtApcreditmoney.Value = 0
        TxtApcreditday.Value = 0
        TxtApcomments.Text = ""
        TxtAptaxid.Text = ""
        TxtApbranchcode.Text = ""
        TxtAcccode.Text = ""
        mPathfile = ""
        Call SetTempphone()
        Call SetTempcontact()
        Call SetTempdoclink()
        TxtLatitude.Text = ""
        TxtLongitude.Text = ""
        WebBrowser.Visible = False
        ' The account-link fields are only hidden here, never shown again, so a "0" setting keeps
        ' them hidden for the life of the form.
        If myLinkaccount = "0" Then
            LbAcccode.Visible = False
            TxtAcccode.Visible = False
            BtnSeekAcccode.Visible = False
        End If
        TabControl.SelectedTab = TabApcode
        TxtApcode.Focus()
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Loads the Apphone rows whose Apcode is 'BLANK', which gives the phone grid its column
    ''' layout. It then appends a fixed number of empty rows: 6 in ORG mode or 23 in FHD mode, each
    ''' with "" in the type, number and extension columns.
    ''' </summary>
    Private Sub SetTempphone()
        Dim mSQL As String = ""
        Dim myDss As DataSet
        Dim myMaximumRow As Integer

        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        mSQL = ""
        mSQL = "Select * From Apphone Where Apcode='BLANK' "

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            myDss = New DataSet
            myAdapter.Fill(myDss, "Apphone")

            GridControl.DataSource = myDss.Tables("Apphone")

            myMaximumRow = 6
            If myFormSize = "FHD" Then
                myMaximumRow = 23
            End If
            For NDX As Integer = 1 To myMaximumRow
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Apphonetype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Apphoneno"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Apphoneext"), "")
            Next
            ' Returns focus to the first row after the appends, so entry starts at the top of the
            ' grid.
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' mChkLoop is set True and the connection closed even when loading fails. Closing an
            ' already-closed connection raises no error.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

End Class
