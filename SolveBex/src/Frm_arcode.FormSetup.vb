' Prepares the record form when it loads: it applies captions and messages from comma-separated
' language files, reads the user's permission row from the database, sizes controls for the screen
' mode, and resets every field. The Load handler fixes the order: captions first, then the caption
' is stored, permissions are checked, layout is set, and the fields are cleared. Each language
' line's first field picks the helper that applies the rest of the line. The KeyDown handler turns
' Enter and the arrow keys into focus moves and maps the function keys to the form's actions.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

#Region "FormEvent"
    ''' <summary>
    ''' The order matters: mFormtext must hold the localized caption before ClearText builds the
    ''' "Add" title from it.
    ''' </summary>
    Private Sub Frm_arcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        ' If the user may not open the form, the close is only queued here, so the sizing and
        ' clearing below still run first.
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other value keeps the designer sizes. FHD also
    ''' shows the second tab control and loads its own language file and seek grid.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(974, 145)
            GridControlContact.Size = New Size(976, 462)
            WebBrowser.Size = New Size(980, 462)
            GridControlArdoclink.Size = New Size(976, 423)

        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            SetLanguageFHD()
            SetTempSeek()
            GridControl.Size = New Size(974, 408)
            GridControlContact.Size = New Size(976, 725)
            WebBrowser.Size = New Size(980, 729)
            GridControlArdoclink.Size = New Size(976, 688)
        End If
    End Sub
    Private Sub SetLanguage()

        Dim myFilename, mytext As String
        Dim mys() As String
        Dim mytype As String

        ' The file name comes from the startup folder and the form name; if the file is missing,
        ' the designer texts stay and no messages are set.
        myFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(myFilename) Then Exit Sub

        Using mysr As StreamReader = File.OpenText(myFilename)
            ' The lists are emptied before reading, so their items come only from the file and are
            ' not added a second time.
            ComboArlevel.Items.Clear()
            ComboArpricetype.Items.Clear()
            ComboArsex.Items.Clear()
            ComboArmember.Items.Clear()
            ComboKeepscore.Items.Clear()
            RpArphonetype.Items.Clear()

            mytext = mysr.ReadLine
            Do Until mytext Is Nothing
                ' The first trimmed field is the tag, for example "MSG,ERR,..." sends the line to
                ' ShowLangMSG and stores the result in mErrorMsg.
                mys = Split(mytext, ",")
                mytype = Trim(mys(0))

                ' The tests are separate Ifs, but the tags differ, so at most one branch handles a
                ' line.
                If mytype = "LAB" Or mytype = "BTN" Or mytype = "CHB" Or mytype = "TOT" Or mytype = "GRB" Or mytype = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mys)
                End If
                If mytype = "RBT" Then
                    ShowLangRadio(Me, TabControl, mys)
                End If
                If mytype = "CMB" Then
                    ShowLangCombo(Me, TabControl, mys)
                End If
                If mytype = "FRM" Then
                    ShowLangForm(Me, mys)
                End If
                If mytype = "TST" Or mytype = "TSP" Then ShowLangToolStrip(Me, mys)
                If mytype = "GRD" Then ShowLangGrid(Me, GridView, mys)
                If mytype = "GRDT" Then ShowLangGrid(Me, GridViewContact, mys)
                If mytype = "GRDL" Then ShowLangGrid(Me, GridViewArdoclink, mys)
                If mytype = "GRDRPP" Then ShowLangRpComboEdit(Me, RpArphonetype, mys)
                ' The second field picks which message variable is set; an unknown code is
                ' ignored.
                If mytype = "MSG" Then
                    If mys(1) = "ADD" Then mAddMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "EDT" Then mEditMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "WAN" Then mWarningMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "CLP" Then mDeletePicture = ShowLangMSG(mys(1), mys)
                    If mys(1) = "DUP" Then mDupMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mys(1), mys)
                    If mys(1) = "ERR" Then mErrorMsg = ShowLangMSG(mys(1), mys)
                End If
                mytext = mysr.ReadLine
                ' A blank line ends reading, so lines after it are skipped; at end of file Trim of
                ' Nothing gives "", which also exits here.
                If Trim(mytext).Length = 0 Then Exit Do
            Loop
            mysr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same format as SetLanguage, but it targets TabControlFHD and GridViewSeekarcode and handles
    ''' no MSG or grid-repository lines.
    ''' </summary>
    Private Sub SetLanguageFHD()

        Dim myFilename, mytext As String
        Dim mys() As String
        Dim mytype As String
        Dim mycount As Integer = 0
        Dim myname As String = ""

        myFilename = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(myFilename) Then Exit Sub

        Using mysr As StreamReader = File.OpenText(myFilename)

            mytext = mysr.ReadLine
            Do Until mytext Is Nothing
                mys = Split(mytext, ",")
                mytype = Trim(mys(0))

                If mytype = "LAB" Or mytype = "BTN" Or mytype = "CHB" Or mytype = "TOT" Or mytype = "GRB" Or mytype = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, mys)
                End If
                If mytype = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, mys)
                End If
                If mytype = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, mys)
                End If
                If mytype = "FRM" Then
                    ShowLangForm(Me, mys)
                End If
                If mytype = "TST" Or mytype = "TSP" Then ShowLangToolStrip(Me, mys)
                If mytype = "GRD" Then ShowLangGrid(Me, GridViewSeekarcode, mys)

                mytext = mysr.ReadLine
                If Trim(mytext).Length = 0 Then Exit Do
            Loop
            mysr.Close()
        End Using
    End Sub
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves the existing
        ' connection and command objects in place.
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
        Dim mname As String


        mname = Me.Name

        Try


            With myConn
                ' An open connection is closed first so that the connection string can be set
                ' again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" by position, so the parameters must be added in this order: user
            ' code, then form name.
            If myDatabasetype = 0 Then
                strSql = "Select * From Permission Where Usercode=? "
                strSql = strSql & "And Formname=?"
            Else
                strSql = "Select * From Permission Where Usercode=@Usercode "
                strSql = strSql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUsercode As Object = .CreateParameter()
                prmUsercode.ParameterName = "@Usercode"
                ' Appending "" turns Nothing into an empty string before it is bound.
                prmUsercode.Value = myUserCode & ""
                .Parameters.Add(prmUsercode)
                Dim prmFormname As Object = .CreateParameter()
                prmFormname.ParameterName = "@Formname"
                prmFormname.Value = mname & ""
                .Parameters.Add(prmFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first row is used; when there is none, the flags keep their earlier values
            ' and every button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The flags are upper-cased, so only "N" or "n" disables an action.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke delays Close until the current handler returns.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If
            myConn.Close()

        Catch ex As Exception
            ' On failure the form stays open with the buttons as they were.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub

    Private Sub Frm_arcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter and Down move focus forward with Tab; Up moves back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then

            SendKeys.SendWait("{Tab}")


        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")


        End If


        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F7 Then Seekmap()
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Ctrl+L opens the language editor for this form, passing its name in myFormParameterStrA,
        ' except when the version is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As Frm_language = New Frm_language

                If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_arcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character handled, so the key that KeyDown already turned into Tab does
        ' nothing more.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
#End Region
#Region "MainFunction"


#End Region
#Region "ClearData"
    Private Sub ClearMap()
        WebBrowser.Stop()
    End Sub
    Private Sub ClearPicture()
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' mChkLoop stays False for the whole reset and turns True only at the end.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        ClearPicture()

        ' The title is rebuilt from the stored caption in "Add" mode.
        Text = SetMode(mFormtext, "Add")

        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtArcallname.Text = ""
        SetArgroupcode()

        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtArdocaddr1.Text = ""
        TxtArdocaddr2.Text = ""

        TxtAremail.Text = ""
        TxtArwebsite.Text = ""
        TxtArbirthday.Text = ""
        ' Setting index 0 needs each list to have at least one item; ComboKeepscore below needs at
        ' least two.
        ComboArsex.SelectedIndex = 0
        ComboArpricetype.SelectedIndex = 0
        ComboArlevel.SelectedIndex = 0
        ComboArmember.SelectedIndex = 0
        TxtArcreditmoney.Value = 0
        TxtArcreditday.Value = 0

        TxtArcomments.Text = ""
        mPathfile = ""

        SetTempphone()
        SetTempcontact()
        SetTempdoclink()
        TxtLatitude.Text = ""
        TxtLongitude.Text = ""
        TxtArtaxid.Text = ""
        TxtArbranchcode.Text = ""
        ' Both membership dates default to the current date and time.
        TxtMemberbeginday.DateTime = Now
        TxtMemberendday.DateTime = Now
        ComboKeepscore.SelectedIndex = 1
        TxtMemberscore.Value = 0
        TxtScorecondition.Value = 0
        TxtPromotioncode.Text = ""
        TxtPromotiondes.Text = ""
        TxtMembercondition1.Text = ""
        TxtMembercondition2.Text = ""
        TxtAcccode.Text = ""
        WebBrowser.Visible = False
        ' With myLinkaccount "0" the account-code controls are hidden; nothing here shows them
        ' again.
        If myLinkaccount = "0" Then
            LbAcccode.Visible = False
            TxtAcccode.Visible = False
            BtnSeekAcccode.Visible = False
        End If
        ' The reset ends on the first tab with the code field focused, ready for a new entry.
        TabControl.SelectedTab = TabArcode
        TxtArcode.Focus()
        mChkLoop = True
    End Sub

#End Region
End Class
