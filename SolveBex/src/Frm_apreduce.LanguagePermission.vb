' Supports the reduction entry form with two fixed screen layouts, localized interface text read
' from language files, a per-user permission check, keyboard shortcuts and a reset of the entry
' fields. Formsizemode places the controls for the "ORG" or "FHD" size. In FHD mode it also loads
' the search tab's language file and calls SetTempSeek. SetLanguage and SetLanguageFHD read
' comma-separated lines and pass each one to a ShowLang helper chosen by its first field.
' CleckPermission reads the Permission row for the current user and form, then disables toolbar
' buttons; its error text begins with mErrorMsg, which SetLanguage fills.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

#Region "Special Method"
    ''' <summary>
    ''' The two layouts share every horizontal position. FHD moves the footer row down by 272 pixels
    ''' (buttons 458→730, labels 463→735), which is exactly how much taller the grid becomes
    ''' (229→501). A myFormSize value other than "ORG" or "FHD" leaves the layout as designed.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            Me.GridControl.Size = New System.Drawing.Size(978, 229)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 458)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 458)
            Me.LbOldmoney.Location = New System.Drawing.Point(76, 463)
            Me.TxtOldmoney.Location = New System.Drawing.Point(162, 460)
            Me.LbNewmoney.Location = New System.Drawing.Point(345, 463)
            Me.TxtNewmoney.Location = New System.Drawing.Point(422, 460)
            Me.LbNewdiff.Location = New System.Drawing.Point(600, 463)
            Me.TxtNewdiff.Location = New System.Drawing.Point(657, 460)
            Me.LbNewtax.Location = New System.Drawing.Point(824, 463)
            Me.TxtNewtax.Location = New System.Drawing.Point(865, 460)
            Me.LbNewall.Location = New System.Drawing.Point(76, 491)
            Me.TxtNewall.Location = New System.Drawing.Point(162, 487)
            Me.TxtTotalamount.Location = New System.Drawing.Point(299, 487)
            Me.TxtTotaltrade.Location = New System.Drawing.Point(403, 487)
            Me.TxtTotaltax.Location = New System.Drawing.Point(507, 487)
            Me.TxtTotalall.Location = New System.Drawing.Point(613, 487)
            Me.TxtTotalreduce.Location = New System.Drawing.Point(727, 486)
            Me.TxtTotalnovat.Location = New System.Drawing.Point(843, 486)
        End If
        ' Only FHD shows TabControlFHD and prepares its search controls, so SetLanguageFHD and
        ' SetTempSeek never run in ORG mode.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            Me.GridControl.Size = New System.Drawing.Size(978, 501)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 730)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 730)
            Me.LbOldmoney.Location = New System.Drawing.Point(76, 735)
            Me.TxtOldmoney.Location = New System.Drawing.Point(162, 732)
            Me.LbNewmoney.Location = New System.Drawing.Point(345, 735)
            Me.TxtNewmoney.Location = New System.Drawing.Point(422, 732)
            Me.LbNewdiff.Location = New System.Drawing.Point(600, 735)
            Me.TxtNewdiff.Location = New System.Drawing.Point(657, 732)
            Me.LbNewtax.Location = New System.Drawing.Point(824, 735)
            Me.TxtNewtax.Location = New System.Drawing.Point(865, 732)
            Me.LbNewall.Location = New System.Drawing.Point(76, 763)
            Me.TxtNewall.Location = New System.Drawing.Point(162, 759)
            Me.TxtTotalamount.Location = New System.Drawing.Point(299, 759)
            Me.TxtTotaltrade.Location = New System.Drawing.Point(403, 759)
            Me.TxtTotaltax.Location = New System.Drawing.Point(507, 759)
            Me.TxtTotalall.Location = New System.Drawing.Point(613, 759)
            Me.TxtTotalreduce.Location = New System.Drawing.Point(727, 758)
            Me.TxtTotalnovat.Location = New System.Drawing.Point(843, 758)
            ' Both dates are set to today before SetTempSeek is called, so the search range starts
            ' as a single day.
            Me.TxtBeginday.DateTime = Date.Now
            Me.TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
#End Region

#Region "Language"
    Private Sub SetLanguage()
        ' The file is named after the form, e.g. StartupPath\Language\Frm_apreduce.ns. If it is
        ' missing, the method returns before touching any control, and the design-time text and
        ' combo items stay.
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(mFile) = False Then
            Exit Sub
        End If
        Using sr As StreamReader = File.OpenText(mFile)
            ' Both combos are emptied before the first line is read, so after this point any items
            ' they hold come from what this method does with the file.
            ComboBuytype.Items.Clear()
            ComboTaxtype.Items.Clear()
            Dim s As String = sr.ReadLine()
            Do While Not (s Is Nothing)
                ' Each line is split on commas. The trimmed first field is a type tag, and the
                ' whole array goes to the handler so it can read the other fields. The tags are
                ' checked with separate Ifs, and a line whose tag matches none of them is ignored.
                Dim strs() As String = Split(s, ",")
                Dim mType As String = Trim(strs(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strs)
                End If
                If mType = "RBT" Then
                    ShowLangRadio(Me, TabControl, strs)
                End If
                If mType = "CMB" Then
                    ShowLangCombo(Me, TabControl, strs)
                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, strs)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, strs)
                End If
                If mType = "GRD" Then
                    ShowLangGrid(Me, GridView, strs)
                End If
                ' For MSG lines the second field is a key, and each known key stores its
                ' ShowLangMSG result in one message field. An unknown key is ignored, and a
                ' repeated key overwrites the earlier text.
                If mType = "MSG" Then
                    If strs(1) = "ADD" Then mAddMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "EDT" Then mEditMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN10" Then mWarningMsg10 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN11" Then mWarningMsg11 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN12" Then mWarningMsg12 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN13" Then mWarningMsg13 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN14" Then mWarningMsg14 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "WAN15" Then mWarningMsg15 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "DUP" Then mDupMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(strs(1), strs)
                    If strs(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "ERR" Then mErrorMsg = ShowLangMSG(strs(1), strs)
                    If strs(1) = "APR" Then mApMsg = ShowLangMSG(strs(1), strs)
                End If
                s = sr.ReadLine()
                ' Reading stops at the first blank or whitespace-only line, so any lines after it
                ' are never applied. At end of file ReadLine returns Nothing, which Trim turns
                ' into "", so this test also ends the loop.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads the same line format from &lt;form name&gt;FHD.ns, but sends the text to TabControlFHD
    ''' and GridViewSeekapreduce. It has no MSG handling and does not clear the combos.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim i As Integer = 0
        Dim mCtrl As String = ""
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If File.Exists(mFile) = False Then Exit Sub
        Using sr As StreamReader = File.OpenText(mFile)
            Dim s As String = sr.ReadLine()
            Do While Not (s Is Nothing)
                Dim strs() As String = Split(s, ",")
                Dim mType As String = Trim(strs(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, strs)
                If mType = "RBT" Then ShowLangRadio(Me, TabControlFHD, strs)
                If mType = "CMB" Then ShowLangCombo(Me, TabControlFHD, strs)
                If mType = "FRM" Then ShowLangForm(Me, strs)
                If mType = "TST" Or mType = "TSP" Then ShowLangToolStrip(Me, strs)
                If mType = "GRD" Then ShowLangGrid(Me, GridViewSeekapreduce, strs)
                s = sr.ReadLine()
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
#End Region

#Region "Permission"
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim mFormname As String = Me.Name
        Try
            With myConn
                ' A connection string cannot be changed while the connection is open, so an open
                ' connection is closed before it is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mMark1 As String = "@Usercode"
            Dim mMark2 As String = "@Formname"
            ' OleDb binds "?" placeholders by position, not by name. The parameters must therefore
            ' be added in query order, Usercode then Formname; the names only matter for the other
            ' two providers.
            If myDatabasetype = 0 Then
                mMark1 = "?"
                mMark2 = "?"
            End If
            mSql = "Select * From Permission Where Usercode=" & mMark1 & " "
            mSql = mSql & "And Formname=" & mMark2
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is typed as Object and set through late binding, so one block
                ' serves all three providers.
                Dim mParam1 As Object = .CreateParameter()
                mParam1.ParameterName = "@Usercode"
                ' Appending "" turns a Nothing user code into an empty string, so the parameter
                ' always carries a value.
                mParam1.Value = myUserCode & ""
                .Parameters.Add(mParam1)
                Dim mParam2 As Object = .CreateParameter()
                mParam2.ParameterName = "@Formname"
                mParam2.Value = mFormname & ""
                .Parameters.Add(mParam2)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is used. With no row, the permission fields keep
            ' whatever they held before and every toolbar button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags are compared after ToUpper, so "n" also counts. Save is disabled only when
                ' adding and editing are both refused, because either right alone still needs it.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close on the message loop, so the form closes after the
                ' current code finishes instead of partway through it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any error the user sees mErrorMsg followed by the exception text and the
            ' connection is closed. The form stays open and its buttons keep their current state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Form Event"
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab. The function keys
    ''' call the save, delete, clear, print and close actions; F5 and F6 both call PrintData, with
    ''' "P" and "D".
    ''' </summary>
    Private Sub Frm_apreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim mFormlanguage As New Frm_language
            If myFormSize = "ORG" Then mFormlanguage.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then mFormlanguage.StartPosition = FormStartPosition.CenterScreen
            mFormlanguage.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            mFormlanguage.Dispose()
        End If
    End Sub
    Private Sub Frm_apreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab. Marking the carriage-return character
        ' handled stops it from being processed a second time.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' The form returns to Add mode. When myWorkround is "N", the working date resets to today
        ' and the round code is cleared; otherwise the previous myTransday carries into both date
        ' pickers.
        Me.Text = SetMode(mFormtext, "Add")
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
        TxtDateline.DateTime = Date.Now
        ' mySetTax is a 1-based setting, so it is shifted to the combo's 0-based index; for
        ' example "2" selects index 1.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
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

        ' The temporary data is reset only after the header fields are cleared. Focus goes to the
        ' document number last, so typing starts a new document there.
        SetTemp()
        SetTempSN()
        TxtDocno.Focus()
    End Sub
#End Region

End Class
