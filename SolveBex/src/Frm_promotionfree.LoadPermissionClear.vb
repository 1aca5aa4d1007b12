' Sets up the promotion form: on load it prepares the language file, applies captions and message
' texts from a per-form ".ns" file, and reads this user's permission row to enable or disable
' toolbar actions. It then resets the inputs to Add mode. The key handlers map Enter and the arrow
' keys to focus movement, and the function keys to save, delete, clear, print, design, close and
' mode switching. State is shared through fields such as the connection, command, reader, message
' strings and permission flags. Order matters: SetLanguage fills mErrorMsg before CleckPermission
' can show it, and mFormtext must be set before ClearText builds the title from it.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    Private Sub Frm_promotionfree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' The title is captured after SetLanguage has run, and ClearText later passes it to
        ' SetMode, so this line must stay ahead of ClearText.
        mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub
    Private Sub SetLanguage()
        Dim myLine As String
        Dim MyData() As String
        Dim FirstWord As String
        ' For this form the path is the startup folder plus "\Language\Frm_promotionfree.ns". If
        ' the file is missing, nothing below runs and the lists and message fields stay untouched.
        Dim ControlPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not (File.Exists(ControlPath)) Then
            Exit Sub
        End If
        Using sr As System.IO.StreamReader = IO.File.OpenText(ControlPath)
            'Clear ComboBox
            Me.ComboProtype.Items.Clear()
            Me.ComboProformember.Items.Clear()
            Me.ComboPromotionexp.Items.Clear()
            Me.RpProcalc.Items.Clear()
            Me.RpProfreeby.Items.Clear()
            'Read all line
            myLine = sr.ReadLine()
            While Not (myLine Is Nothing)
                ' Each line is split on commas, and the first field is a tag that chooses the
                ' handler, which receives the whole array. MSG lines need a second field, or
                ' MyData(1) throws.
                MyData = Split(myLine, ",")
                FirstWord = Trim(MyData(0))

                ' Tags that match none of these branches are silently skipped.
                If FirstWord = "LAB" Or FirstWord = "BTN" Or FirstWord = "CHB" Or FirstWord = "TOT" Or FirstWord = "GRB" Or FirstWord = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, MyData)
                ElseIf FirstWord = "RBT" Then
                    ShowLangRadio(Me, TabControl, MyData)
                ElseIf FirstWord = "CMB" Then
                    ShowLangCombo(Me, TabControl, MyData)
                ElseIf FirstWord = "FRM" Then
                    ShowLangForm(Me, MyData)
                ElseIf FirstWord = "TST" Or FirstWord = "TSP" Then
                    ShowLangToolStrip(Me, MyData)
                ElseIf FirstWord = "GRD" Then
                    ShowLangGrid(Me, GridView, MyData)
                ElseIf FirstWord = "GRDST" Then
                    ShowLangGrid(Me, GridViewStcode, MyData)
                ElseIf FirstWord = "GRDRPC" Then
                    ShowLangRpComboEdit(Me, RpProcalc, MyData)
                ElseIf FirstWord = "GRDRPF" Then
                    ShowLangRpComboEdit(Me, RpProfreeby, MyData)
                ElseIf FirstWord = "MSG" Then
                    ' The second field selects which message field to fill. For example,
                    ' "MSG,ERR,..." sets mErrorMsg, which CleckPermission uses as the prefix of
                    ' its error box.
                    If MyData(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                    If MyData(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(MyData(1), MyData)
                    End If
                End If
                myLine = sr.ReadLine()
                ' Reading stops at the first blank or whitespace-only line, so later lines are
                ' ignored. At end of file ReadLine gives Nothing, and Trim turns that into "",
                ' which also ends the loop.
                If Trim(myLine).Length = 0 Then
                    Exit While
                End If
            End While
            sr.Close()
        End Using
    End Sub
    Private Sub CleckPermission()
        'Check Database Type
        Select Case myDatabasetype
            Case 0 'ACCESS
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'SQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MYSQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim SqlCom As String = ""
        Dim Fname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            'Seach Permission
            Dim ParUserName As String = "@Usercode"
            Dim ParFormName As String = "@Formname"
            ' Access through OLE DB binds "?" placeholders by position, so the parameters must be
            ' added in the order user code, then form name.
            If myDatabasetype = 0 Then
                ParUserName = "?"
                ParFormName = "?"
            End If
            SqlCom = "Select * From Permission Where Usercode=" & ParUserName & " "
            SqlCom &= "And Formname=" & ParFormName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlCom
                .Connection = myConn
                .Parameters.Clear()
                Dim ParUser As Object = .CreateParameter()
                ParUser.ParameterName = "@Usercode"
                ' Appending "" turns a Nothing user code into an empty string, so a value is
                ' always supplied.
                ParUser.Value = myUserCode & ""
                .Parameters.Add(ParUser)
                Dim ParForm As Object = .CreateParameter()
                ParForm.ParameterName = "@Formname"
                ParForm.Value = Fname & ""
                .Parameters.Add(ParForm)
                mySqldr = .ExecuteReader()
            End With
            'Permission
            mySqldr.Read()
            If mySqldr.HasRows = True Then

                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' The values are upper-cased above, so "n" also counts as denied. Save is disabled
                ' only when both add and edit are denied, because it serves both modes.
                If mCanadd = "N" And mCanedit = "N" Then
                    Me.ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    Me.ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    Me.ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    Me.ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke posts Close to the message queue, so the form shuts only after
                    ' the Load handler has finished instead of during it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The message uses mErrorMsg from the language file as its prefix. Returning here
            ' leaves every toolbar button enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab. F5 passes
    ''' "P" and F6 passes "D" to PrintData.
    ''' </summary>
    Private Sub Frm_promotionfree_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                myFormParameterStrA = Me.Name
                Dim CallLanguage As New Frm_language
                CallLanguage.Location = New Point(myScreenX, myScreenY)
                CallLanguage.ShowDialog()
                CallLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_promotionfree_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Return is marked handled in KeyPress, after KeyDown has already turned it into a Tab.
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        ' mChkLoop stays False while the fields are reset and becomes True only at the end, so
        ' other code can tell a reset apart from user edits.
        mChkLoop = False
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtPromotioncode.Text = ""
        TxtPromotiondes.Text = ""
        ' Selecting index 0 needs each combo to hold at least one item. An empty list after
        ' SetLanguage makes this throw.
        ComboPromotionexp.SelectedIndex = 0
        ComboProformember.SelectedIndex = 0
        ' Both the begin and end dates are set to the current moment, so a new promotion starts as
        ' a one-day range.
        TxtProbeginday.DateTime = Date.Now
        TxtProendday.DateTime = Date.Now
        TxtProcondition1.Text = ""
        TxtProcondition2.Text = ""
        TxtProcondition3.Text = ""
        ComboProtype.SelectedIndex = 0
        TxtComments.Text = ""

        ' These two run after ComboProtype has been reset to its first entry, so they see the
        ' default type.
        Call SetTempByType()
        Call SetTempSt()

        TxtPromotioncode.Focus()
        mChkLoop = True
    End Sub

End Class
