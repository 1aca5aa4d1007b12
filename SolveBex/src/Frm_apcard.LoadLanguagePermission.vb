' Prepares the AP card form when it loads. It writes out a language file from the form's controls
' and grid, then applies translated captions and messages. It reads the current user's rights for
' this form from the Permission table, lays the controls out for the chosen screen size, and
' resets the entry fields. Load runs these steps in a fixed order: SetLanguage must run before
' mFormtext is captured and before CleckPermission, so the saved title and mErrorMsg hold
' translated text. Shared variables such as myConn, myCmd, mySqldr, myDatabasetype and myFormSize
' carry state between these steps and the rest of the class.
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_apcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs first, before SetLanguage reads the form's .ns file, and receives the form, its tab
        ' control and its grid.
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)

        Call SetLanguage()
        ' Captured after SetLanguage, so the base title is the translated one; ClearText rebuilds
        ' the window title from it through SetMode.
        mFormtext = Me.Text
        ' The check may queue a Close, but the remaining steps below still run before the form
        ' closes.
        Call CleckPermission()
        ' Runs before ClearText; in FHD mode it also loads the FHD captions and calls SetTempSeek.
        Call Formsizemode()
        Call ClearText()
    End Sub

    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" are handled, and any other value keeps the designer layout. ORG
        ' hides the FHD tab control and puts the bottom panel under a grid 285 pixels high.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False

            GridControl.Size = New System.Drawing.Size(974, 285)
            RectangleShape1.Location = New System.Drawing.Point(8, 407)

            LbBeginday.Location = New System.Drawing.Point(20, 423)
            TxtBeginday.Location = New System.Drawing.Point(111, 420)
            LbEndday.Location = New System.Drawing.Point(20, 449)
            TxtEndday.Location = New System.Drawing.Point(111, 446)
            LbCondition.Location = New System.Drawing.Point(20, 475)
            ComboShow.Location = New System.Drawing.Point(111, 472)
            BtnRefresh.Location = New System.Drawing.Point(310, 419)

            LbApcreditmoney.Location = New System.Drawing.Point(569, 449)
            TxtApcreditmoney.Location = New System.Drawing.Point(643, 446)
            Label1.Location = New System.Drawing.Point(760, 449)
            TxtTotalcredit.Location = New System.Drawing.Point(857, 446)

        End If
        ' FHD enlarges the form to 1755x880 and shows the extra tab control. The grid grows to 545
        ' pixels high, so the bottom panel moves down by about 270 pixels (from 407 to 674).
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True

            GridControl.Size = New System.Drawing.Size(979, 545)
            RectangleShape1.Location = New System.Drawing.Point(6, 674)

            LbBeginday.Location = New System.Drawing.Point(16, 692)
            TxtBeginday.Location = New System.Drawing.Point(107, 689)
            LbEndday.Location = New System.Drawing.Point(16, 718)
            TxtEndday.Location = New System.Drawing.Point(107, 715)
            LbCondition.Location = New System.Drawing.Point(16, 744)
            ComboShow.Location = New System.Drawing.Point(107, 741)
            BtnRefresh.Location = New System.Drawing.Point(306, 688)

            LbApcreditmoney.Location = New System.Drawing.Point(568, 718)
            TxtApcreditmoney.Location = New System.Drawing.Point(642, 715)
            Label1.Location = New System.Drawing.Point(795, 718)
            TxtTotalcredit.Location = New System.Drawing.Point(856, 715)

            ' The FHD captions come from a separate file and are applied after positioning;
            ' SetTempSeek is called only in this mode.
            Call SetLanguageFHD()
            Call SetTempSeek()
        End If
    End Sub

    Private Sub SetLanguage()
        ' Builds a path such as StartupPath\Language\Frm_apcard.ns. If the file is missing,
        ' designer texts and message variables stay unchanged.
        Dim myfilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myfilename) = True Then
            Exit Sub
        End If
        ' Emptied only when the language file exists. ClearText later sets SelectedIndex to 0,
        ' which needs at least one item in the list.
        ComboShow.Items.Clear()
        
        Using sr As IO.StreamReader = IO.File.OpenText(myfilename)
            Dim s As String = sr.ReadLine

            Do While (Not s Is Nothing)
                ' Each line is split on every comma, and the first field is a record code. Caption
                ' text therefore cannot contain a comma without shifting the later fields.
                Dim arr() As String = Split(s, ",")
                Dim mCode As String = Trim(arr(0))

                ' The checks are independent Ifs rather than ElseIf, and a line whose code matches
                ' none of them is ignored.
                If mCode = "LAB" Or mCode = "BTN" Or mCode = "CHB" Or mCode = "TOT" Or mCode = "GRB" Or mCode = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, arr)
                End If
                If mCode = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, arr)
                End If
                If mCode = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, arr)
                End If
                If mCode = "FRM" Then
                    Call ShowLangForm(Me, arr)
                End If
                If mCode = "TST" Or mCode = "TSP" Then
                    Call ShowLangToolStrip(Me, arr)
                End If
                If mCode = "GRD" Then
                    Call ShowLangGrid(Me, GridView, arr)
                End If
                ' The second field picks which message variable to fill; for example,
                ' "MSG,DEL,..." sets mDeleteMsg. ShowLangMSG receives both the key and the whole
                ' field array.
                If mCode = "MSG" Then
                    If arr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(arr(1), arr)
                    End If
                End If
                s = sr.ReadLine()
                ' Stops at the first blank or whitespace-only line, so any lines after it are
                ' never read. At end of file s is Nothing, and VB's Trim returns an empty string,
                ' so the loop also ends there.
                If Trim(s).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub SetLanguageFHD()
        Dim J As Integer = 0
        Dim mCtl As String = ""

        ' Reads Frm_apcardFHD.ns, which targets TabControlFHD and GridViewSeekapcard. It has no
        ' MSG branch, so messages come only from the main file.
        Dim myfilename As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(myfilename) = True Then
            Exit Sub
        End If
        Using sr As IO.StreamReader = IO.File.OpenText(myfilename)
            Dim s As String = sr.ReadLine
            Do While (Not s Is Nothing)
                Dim arr() As String = Split(s, ",")
                Dim mCode As String = Trim(arr(0))

                If mCode = "LAB" Or mCode = "BTN" Or mCode = "CHB" Or mCode = "TOT" Or mCode = "GRB" Or mCode = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, arr)
                End If
                If mCode = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, arr)
                End If
                If mCode = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, arr)
                End If
                If mCode = "FRM" Then
                    Call ShowLangForm(Me, arr)
                End If
                If mCode = "TST" Or mCode = "TSP" Then
                    Call ShowLangToolStrip(Me, arr)
                End If
                If mCode = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekapcard, arr)
                End If
                s = sr.ReadLine()
                If Trim(s).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub CleckPermission()
        ' Type 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL. Any other value leaves myConn and
        ' myCmd as they were.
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

        Dim mySql As String = ""
        Dim mFormname As String
        mFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb uses positional "?" placeholders, so the parameters must be added in this
            ' order: Usercode, then Formname. With type 1 or 2 the text is "Select * From
            ' Permission Where Usercode=@Usercode And Formname=@Formname".
            mySql = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            mySql = mySql & "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' Declared as Object and late-bound, so the same lines work with each provider's
                ' parameter type.
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mFormname
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If none exists, the m-flags keep their earlier
            ' values and the toolbar buttons stay enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' A flag disables a button only when it is exactly "N" after upper-casing, so
                ' blanks and other values allow the action. Save stays enabled if either add or
                ' edit is allowed.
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

                ' Close is posted with BeginInvoke, so it runs after the Load handler returns
                ' rather than in the middle of it.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg holds whatever prefix SetLanguage loaded, because the language file is
            ' read before this check.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The form receives keys pressed in its child controls only if KeyPreview is on. The
    ''' Enter/arrow branch and the function-key checks are separate, so each key is tested against
    ''' both.
    ''' </summary>
    Private Sub Frm_apcard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control by sending Tab; Up sends Shift+Tab to move
        ' back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            Call DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            ' F12 replaces the title with whatever SwitchMode returns for the current one.
            Me.Text = SwitchMode(Me.Text)
        End If

        ' Ctrl+L opens the language dialog unless myVersion is "SS". The form name is passed
        ' through myFormParameterStrA, and the dialog is placed at the stored screen point in ORG
        ' mode or centred in FHD.
        If e.Control = True And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim vFrm As New Frm_language
                If myFormSize = "ORG" Then
                    vFrm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    vFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                vFrm.ShowDialog()
                vFrm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_apcard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled, since KeyDown has already turned it into a Tab and the character
        ' itself is not wanted.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ClearText()
        ' mChkLoop stays False for the whole reset and is set back to True only as the last step.
        mChkLoop = False
        ' The title is rebuilt from the saved base caption with the "Add" mode.
        Me.Text = SetMode(mFormtext, "Add")
        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtApemail.Text = ""
        TxtApcreditmoney.Value = 0
        mShowall = "N"
        ' Both dates start at myTransday, so the initial range covers a single day.
        TxtBeginday.DateTime = myTransday
        TxtEndday.DateTime = myTransday
        TxtTotalcredit.Value = 0
        ComboShow.SelectedIndex = 0

        ' Called after every field has been reset, just before focus returns to the code box.
        Call SetTemp()

        TxtApcode.Focus()
        mChkLoop = True
    End Sub

End Class
