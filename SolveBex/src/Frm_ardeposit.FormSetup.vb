' Sets up the accounts-receivable deposit form when it loads: it applies translated captions from
' per-form language files, reads the user's permission row to enable or disable toolbar actions,
' lays out controls for the ORG or FHD screen size, and resets the entry fields. Load runs these
' steps in a fixed order, and later steps read state set by earlier ones: ClearText builds its
' title from mFormtext, which is captured only after language loading. Module-level connection,
' command and reader objects are shared with the rest of the program, and myDatabasetype selects
' which provider they use. Keyboard handlers map function keys to save, delete, clear, print and
' design, and turn Enter and the arrow keys into focus moves.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports MySql.Data.MySqlClient

Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Captions are applied before mFormtext is captured, so the saved title reflects any FRM entry
    ''' in the language file. Permissions are checked before layout, and the fields are reset last.
    ''' </summary>
    Private Sub Frm_ardeposit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        CheckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' A myFormSize value other than "ORG" or "FHD" leaves the designer layout untouched. In FHD
    ''' the grid is 266 pixels taller (571 versus 305), and every control below it shifts down by
    ''' the same 266 pixels: the buttons move from 483 to 749 and the total label from 489 to 755.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)

            TabControlFHD.Visible = False

            GridControl.Size = New System.Drawing.Size(972, 305)

            BtnAddItem.Location = New System.Drawing.Point(10, 483)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 483)
            LbTotaldeposit.Location = New System.Drawing.Point(789, 489)
            TxtTotaldeposit.Location = New System.Drawing.Point(852, 486)
        End If
        If myFormSize = "FHD" Then ' FHD
            Me.Size = New System.Drawing.Size(1755, 880)

            TabControlFHD.Visible = True

            GridControl.Size = New System.Drawing.Size(972, 571)

            BtnAddItem.Location = New System.Drawing.Point(10, 749)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 749)
            LbTotaldeposit.Location = New System.Drawing.Point(789, 755)
            TxtTotaldeposit.Location = New System.Drawing.Point(852, 752)

            ' Only the FHD layout shows the seek tab, so only that layout seeds its date range
            ' with today and loads the seek grid and its captions.
            TxtBeginday.DateTime = Now
            TxtEndday.DateTime = Now

            SetLanguageFHD()

            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Each line of the file is comma-separated, with the control-type code in field 0. The helpers
    ''' receive the whole split array, and this form's TabControl and GridView are the targets for
    ''' ORG captions.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strSplit() As String
        Dim strFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim strRead As String
        Dim sr As System.IO.StreamReader
        Dim strControlType As String

        ' A missing language file is not an error; the form keeps its designer captions.
        If Not System.IO.File.Exists(strFile) Then
            Exit Sub
        End If

        sr = System.IO.File.OpenText(strFile)
        Try
            strRead = sr.ReadLine
            While Not strRead Is Nothing
                ' A line without a comma yields a one-element array, and field 1 is read only for
                ' MSG lines.
                strSplit = Split(strRead, ",")
                strControlType = Trim(strSplit(0))
                If strControlType = "LAB" Or strControlType = "BTN" Or strControlType = "CHB" Or strControlType = "TOT" Or strControlType = "GRB" Or strControlType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strSplit)
                End If
                If strControlType = "RBT" Then
                    ShowLangRadio(Me, TabControl, strSplit)
                End If
                If strControlType = "CMB" Then
                    ShowLangCombo(Me, TabControl, strSplit)
                End If
                If strControlType = "FRM" Then
                    ShowLangForm(Me, strSplit)
                End If
                If strControlType = "TST" Or strControlType = "TSP" Then
                    ShowLangToolStrip(Me, strSplit)
                End If
                If strControlType = "GRD" Then
                    ShowLangGrid(Me, GridView, strSplit)
                End If

                ' Each MSG subcode fills one of the form's message strings. mErrorMsg is later
                ' prefixed to exception text in CheckPermission.
                If strControlType = "MSG" Then
                    If strSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "EDT" Then mEditMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(strSplit(1), strSplit)
                End If

                strRead = sr.ReadLine
                ' Trim of Nothing gives an empty string, so reading stops both at end of file and
                ' at the first blank line. Any lines after a blank line are ignored.
                If Trim(strRead).Length = 0 Then Exit While
            End While
            sr.Close()
        Finally
            If Not sr Is Nothing Then
                DirectCast(sr, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' This mirrors SetLanguage but reads the FHD file, targets TabControlFHD and the seek grid
    ''' view, and has no MSG handling, so the message strings come only from the ORG file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim strSplit() As String
        Dim mCountLine As Integer = 0
        Dim strNumGRC As String = ""
        Dim strFile As String = Application.StartupPath & "\Language\" & Me.Name & "FHD" & ".ns"
        Dim strRead As String
        Dim sr As System.IO.StreamReader
        Dim strControlType As String

        If Not System.IO.File.Exists(strFile) Then
            Exit Sub
        End If

        sr = System.IO.File.OpenText(strFile)

        Try
            strRead = sr.ReadLine
            While Not strRead Is Nothing
                strSplit = Split(strRead, ",")
                strControlType = Trim(strSplit(0))
                If strControlType = "LAB" Or strControlType = "BTN" Or strControlType = "CHB" Or strControlType = "TOT" Or strControlType = "GRB" Or strControlType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, strSplit)
                End If
                If strControlType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, strSplit)
                End If
                If strControlType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, strSplit)
                End If
                If strControlType = "FRM" Then
                    ShowLangForm(Me, strSplit)
                End If
                If strControlType = "TST" Or strControlType = "TSP" Then
                    ShowLangToolStrip(Me, strSplit)
                End If
                If strControlType = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekardeposit, strSplit)
                End If

                strRead = sr.ReadLine
                If Trim(strRead).Length = 0 Then Exit While
            End While
            sr.Close()
        Finally
            If Not sr Is Nothing Then
                DirectCast(sr, IDisposable).Dispose()
            End If
        End Try
    End Sub
    Private Sub CheckPermission()
        ' A myDatabasetype value other than 0, 1 or 2 leaves the previous connection and command
        ' objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim strFormname As String = Me.Name
        Dim strParamUser As String = "@Usercode"
        Dim strParamForm As String = "@Formname"
        ' OleDb uses positional "?" placeholders, so the user parameter must be added before the
        ' form parameter. The names given below matter only for the SqlClient and MySQL providers.
        If myDatabasetype = 0 Then
            strParamUser = "?"
            strParamForm = "?"
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From Permission Where Usercode=" & strParamUser & " "
            strSql = strSql & "And Formname=" & strParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                ' Appending an empty string turns a null user code into an empty string rather
                ' than passing Nothing as the value.
                prmUser.Value = myUserCode & ""
                .Parameters.Add(prmUser)
                Dim prmForm As Object = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                prmForm.Value = strFormname
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader()
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' When no permission row exists, the permission fields keep their previous values and
            ' every toolbar button stays enabled. Only an exact "N" (after upper-casing) disables
            ' an action; empty or any other value counts as allowed.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save covers both adding and editing, so it is disabled only when both are "N".
                ' For example, Canadd = "Y" and Canedit = "N" keeps Save enabled.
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
                    ' The close is posted with BeginInvoke so that it runs after the Load handler
                    ' returns instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as an open or query error, is shown to the user and the form stays
            ' open with the buttons in their current state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_ardeposit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down both send Tab and Up sends Shift+Tab (the "+" prefix), so the keyboard
        ' moves focus between fields like a data-entry screen. SendWait blocks until the keystroke
        ' has been processed.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            ' PrintData is passed "P" for printing and "D" for design, matching the separate print
            ' and design permissions.
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' And binds more loosely than =, so this tests Control together with KeyCode equal to L,
        ' meaning Ctrl+L. The language editor is not offered when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                ' The form name is handed over through a shared variable, which the language form
                ' reads because it gets no constructor argument.
                myFormParameterStrA = Me.Name
                Dim F_Language As New Frm_language
                If myFormSize = "ORG" Then
                    F_Language.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    F_Language.StartPosition = FormStartPosition.CenterScreen
                End If
                F_Language.ShowDialog()
                F_Language.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_ardeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled to
        ' stop any further processing of it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' mChkLoop is held False while the fields are being reset and set back to True once the reset
    ''' is complete.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        Me.Text = SetMode(mFormtext, "Add")
        ' When myWorkround is "N", the transaction day resets to today and the round code is
        ' cleared. Otherwise the shared day set elsewhere is kept and shown in TxtDays.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtArtel.Text = ""
        TxtArfax.Text = ""
        TxtAremail.Text = ""
        TxtComments.Text = ""
        TxtTotaldeposit.Value = 0.0

        ' The detail list is rebuilt after the header fields are cleared, so a new document starts
        ' with a zero total and fresh detail rows.
        SetTempDetail()

        TxtDocno.Focus()
        mChkLoop = True
    End Sub
End Class
