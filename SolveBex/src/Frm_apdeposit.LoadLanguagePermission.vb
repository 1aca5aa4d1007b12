' Prepares the deposit form when it loads and keeps its keyboard and reset behaviour in one place.
' Load applies translated captions and message strings, reads the current user's permission row
' for this form, lays the form out for one of two screen sizes, and resets the entry fields. The
' order matters: SetLanguage fills mErrorMsg before CleckPermission can show it, and mFormtext is
' captured after SetLanguage, so the title ClearText builds comes from whatever that pass left in
' Me.Text. Key handlers turn Enter and the arrow keys into focus moves and map function keys to
' save, delete, clear, print and close.
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    Private Sub Frm_apdeposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        ' Runs after SetLanguage so any error box it raises already has the translated prefix in
        ' mErrorMsg.
        Call CleckPermission()
        ' In FHD mode this also applies the FHD language file and calls SetTempSeek, so it must
        ' follow the main language pass.
        Call Formsizemode()
        ' Runs last because it builds the title from mFormtext, which is set just above.
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Two fixed layouts keyed by myFormSize; any other value leaves the designer layout unchanged.
    ''' In FHD the grid grows by 571 - 305 = 266 pixels, and the buttons, label and total box move
    ''' down by the same amount (749 - 483 = 266), so they keep their place under the grid.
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


        ' Only FHD shows the second tab control, sets both date boxes to today, and translates
        ' that tab and its grid from the separate FHD file.
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(972, 571)
            BtnAddItem.Location = New System.Drawing.Point(10, 749)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 749)
            LbTotaldeposit.Location = New System.Drawing.Point(789, 755)
            TxtTotaldeposit.Location = New System.Drawing.Point(852, 752)
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            Call SetLanguageFHD()
            Call SetTempSeek()
        End If


    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns line by line and splits each line on commas; the first
    ''' field is a tag that picks which helper applies the rest. If the file is missing, the
    ''' designer captions and all message fields stay as they were.
    ''' </summary>
    Private Sub SetLanguage()
        Dim cFileName As String
        Dim cReadstr As String
        Dim ctag As String
        Dim aR() As String

        cFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(cFileName) Then
        Else
            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(cFileName)
                cReadstr = objReader.ReadLine()
                Do Until cReadstr Is Nothing
                    ' Commas are not quoted or escaped, so a comma inside a caption splits it into
                    ' extra fields.
                    aR = Split(cReadstr, ",")
                    ctag = Trim(aR(0))
                    If ctag = "LAB" Or ctag = "BTN" Or ctag = "CHB" Or ctag = "TOT" Or ctag = "GRB" Or ctag = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, aR)
                    End If
                    If ctag = "RBT" Then
                        Call ShowLangRadio(Me, TabControl, aR)
                    End If
                    If ctag = "CMB" Then
                        Call ShowLangCombo(Me, TabControl, aR)
                    End If
                    If ctag = "FRM" Then
                        Call ShowLangForm(Me, aR)
                    End If
                    If ctag = "TST" Or ctag = "TSP" Then
                        Call ShowLangToolStrip(Me, aR)
                    End If
                    If ctag = "GRD" Then
                        Call ShowLangGrid(Me, GridView, aR)
                    End If
                    ' The second field names which message field to set; any code not listed here
                    ' is ignored, and a repeated code overwrites the earlier value.
                    If ctag = "MSG" Then
                        If aR(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "WAN1" Then
                            mWarningMsg1 = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "WAN3" Then
                            mWarningMsg3 = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(aR(1), aR)
                        End If

                        If aR(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(aR(1), aR)
                        End If

                    End If
                    cReadstr = objReader.ReadLine()
                    ' Reading stops at the first blank or whitespace-only line, so nothing after
                    ' it is applied; at end of file ReadLine returns Nothing and Trim(Nothing)
                    ' gives an empty string, so the loop also exits here.
                    If Trim(cReadstr).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads &lt;form name&gt;FHD.ns and targets
    ''' TabControlFHD and the seek grid view. It handles no MSG lines, so message strings come only
    ''' from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim cFileName As String
        Dim cReadstr As String
        Dim ctag As String
        Dim aR() As String
        Dim i As Integer = 0
        Dim cString As String = ""
        cFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(cFileName) Then
        Else
            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(cFileName)
                cReadstr = objReader.ReadLine()
                Do Until cReadstr Is Nothing
                    aR = Split(cReadstr, ",")
                    ctag = Trim(aR(0))
                    If ctag = "LAB" Or ctag = "BTN" Or ctag = "CHB" Or ctag = "TOT" Or ctag = "GRB" Or ctag = "TAB" Then
                        Call ShowLangText(Me, TabControlFHD, ToolTip, aR)
                    End If
                    If ctag = "RBT" Then
                        Call ShowLangRadio(Me, TabControlFHD, aR)
                    End If
                    If ctag = "CMB" Then
                        Call ShowLangCombo(Me, TabControlFHD, aR)
                    End If
                    If ctag = "FRM" Then
                        Call ShowLangForm(Me, aR)
                    End If
                    If ctag = "TST" Or ctag = "TSP" Then
                        Call ShowLangToolStrip(Me, aR)
                    End If
                    If ctag = "GRD" Then
                        Call ShowLangGrid(Me, GridViewSeekapdeposit, aR)
                    End If
                    cReadstr = objReader.ReadLine()
                    If Trim(cReadstr).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Builds a connection and command for myDatabasetype 0 (OleDb), 1 (SQL Server) or 2 (MySQL);
    ''' any other value reuses whatever objects myConn and myCmd already hold. It then reads the
    ''' permission row for the current user and this form's name.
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
        Dim sSql As String = ""
        Dim sFrmName As String

        sFrmName = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim sUserParam As String = "@Usercode"
            Dim sFormParam As String = "@Formname"
            ' OleDb binds positional ? markers in the order the parameters are added, so the user
            ' code must be added before the form name.
            If myDatabasetype = 0 Then
                sUserParam = "?"
                sFormParam = "?"
            End If
            sSql = "Select * From Permission Where Usercode=" & sUserParam & " "
            sSql = sSql & "And Formname=" & sFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                ' Held as Object so one code path serves all three providers through late binding,
                ' which needs Option Strict Off.
                Dim oParam As Object = .CreateParameter()
                oParam.ParameterName = "@Usercode"
                oParam.Value = myUserCode
                .Parameters.Add(oParam)
                oParam = .CreateParameter()
                oParam.ParameterName = "@Formname"
                oParam.Value = sFrmName
                .Parameters.Add(oParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used; if there is none, no permission field or
            ' toolbar button is changed.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" also counts as a denial; anything other than "N",
                ' including an empty value, leaves the action enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled if either adding or editing is allowed.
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
                    ' Close is posted rather than called, so it runs after Load has finished its
                    ' remaining steps.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is empty unless the language file supplied an ERR line, so the box may
            ' show only the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down both move focus forward, and Up moves it back with Shift+Tab; the
    ''' function-key and Ctrl+L checks run only for other keys.
    ''' </summary>
    Private Sub Frm_apdeposit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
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
                ' F5 passes "P" and F6 passes "D" to the same print routine.
                Call PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                Call PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' = binds tighter than And, so this reads as Control held and the key is L.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    ' The form name is passed to Frm_language through the shared
                    ' myFormParameterStrA.
                    myFormParameterStrA = Me.Name
                    Dim openForm2 As New Frm_language
                    If myFormSize = "ORG" Then
                        openForm2.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        openForm2.StartPosition = FormStartPosition.CenterScreen
                    End If
                    openForm2.ShowDialog()
                    openForm2.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_apdeposit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Drops the Enter character (ChrW(13)) after KeyDown has already turned the key into a
        ' Tab, so the focused control never receives it.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form back into Add mode with empty fields and a zero total. mChkLoop is held False
    ''' for the whole reset and set True again only at the end.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        Me.Text = SetMode(mFormtext, "Add")
        ' When myWorkround is "N", the transaction date resets to today and the round code is
        ' cleared; otherwise the current round's date is kept and shown in TxtDays.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtApemail.Text = ""
        TxtComments.Text = ""
        TxtTotaldeposit.Value = 0
        SetTempDetail()
        ' Focus goes to the document number last, after every field has been reset.
        TxtDocno.Focus()
        mChkLoop = True
    End Sub


End Class
