' Prepares the purchase order form on load, in a fixed sequence. It hides the barcode button in
' the "SS" version, applies translated text, hides VAT parts in the "L" edition and records the
' caption. It then checks the user's rights for this form, lays the controls out for the chosen
' screen size and clears the entry fields. Language files live in a Language folder beside the
' executable and hold comma-separated lines whose first field is a tag. The shared connection,
' command and reader (myConn, myCmd, mySqldr) and the message strings set here are shared state
' that other parts of the class reuse.
Imports System.IO
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub Frm_po_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myVersion = "SS" Then
            BtnBarcode.Visible = False
        End If
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        SetEdition()
        ' The caption is captured only after SetLanguage and SetEdition, so mFormtext holds it as
        ' it stands once any FRM language line has been applied.
        mFormtext = Me.Text
        ' If the user may not open the form, CleckPermission only queues the close, so
        ' Formsizemode and ClearText still run before the form goes away.
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Applies one of two fixed layouts, and any other myFormSize value keeps the designer layout.
    ''' In FHD the grid is 265 pixels taller (501 against 236), and every control below it moves
    ''' down by the same 265 (465 to 730, 491 to 756). The totals rows therefore stay directly under
    ''' the grid, and the grid width stays 975 in both.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.GridControl.Size = New Size(975, 236)
            Me.BtnAdditem.Location = New Point(14, 465)
            Me.BtnRemoveitem.Location = New Point(45, 465)
            Me.BtnInsertrow.Location = New Point(78, 465)
            Me.LbTotalamount.Location = New Point(123, 468)
            Me.TxtTotalamount.Location = New Point(203, 465)
            Me.LbTotalreducepercent.Location = New Point(335, 468)
            Me.TxtTotalreducepercent.Location = New Point(430, 465)
            Me.LbTotalreducemoney.Location = New Point(562, 468)
            Me.TxtTotalreducemoney.Location = New Point(648, 465)
            Me.LbTotalnovat.Location = New Point(765, 468)
            Me.TxtTotalnovat.Location = New Point(859, 465)
            Me.BtnMoveuprow.Location = New Point(14, 491)
            Me.BtnMovedownrow.Location = New Point(45, 491)
            Me.LbTotaltrade.Location = New Point(105, 494)
            Me.TxtTotaltrade.Location = New Point(203, 491)
            Me.LbTotaltax.Location = New Point(356, 494)
            Me.TxtTotaltax.Location = New Point(430, 491)
            Me.LbTotalall.Location = New Point(562, 494)
            Me.TxtTotalall.Location = New Point(648, 491)
            Me.LbTotalremain.Location = New Point(776, 494)
            Me.TxtTotalremain.Location = New Point(859, 491)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.GridControl.Size = New Size(975, 501)
            Me.BtnAdditem.Location = New Point(14, 730)
            Me.BtnRemoveitem.Location = New Point(45, 730)
            Me.BtnInsertrow.Location = New Point(78, 730)
            Me.LbTotalamount.Location = New Point(123, 733)
            Me.TxtTotalamount.Location = New Point(203, 730)
            Me.LbTotalreducepercent.Location = New Point(335, 733)
            Me.TxtTotalreducepercent.Location = New Point(430, 730)
            Me.LbTotalreducemoney.Location = New Point(562, 733)
            Me.TxtTotalreducemoney.Location = New Point(648, 730)
            Me.LbTotalnovat.Location = New Point(765, 733)
            Me.TxtTotalnovat.Location = New Point(859, 730)
            Me.BtnMoveuprow.Location = New Point(14, 756)
            Me.BtnMovedownrow.Location = New Point(45, 756)
            Me.LbTotaltrade.Location = New Point(105, 759)
            Me.TxtTotaltrade.Location = New Point(203, 756)
            Me.LbTotaltax.Location = New Point(356, 759)
            Me.TxtTotaltax.Location = New Point(430, 756)
            Me.LbTotalall.Location = New Point(562, 759)
            Me.TxtTotalall.Location = New Point(648, 756)
            Me.LbTotalremain.Location = New Point(776, 759)
            Me.TxtTotalremain.Location = New Point(859, 756)
            ' The seek date range is set to today before the FHD language text is applied and
            ' SetTempSeek runs.
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        ' Reads Language\<form name>.ns. If that file is missing, nothing changes and the message
        ' strings keep whatever values they already had.
        Dim mReadFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mReadFileName) = False Then
            Exit Sub
        End If
        Using mReadStream As StreamReader = File.OpenText(mReadFileName)
            ' The combo lists are cleared only when the file exists, so the CMB lines handled by
            ' ShowLangCombo start from empty lists.
            ComboBuytype.Items.Clear()
            ComboTaxtype.Items.Clear()
            Dim mLine As String
            Dim mArrangstr As String
            Dim mStr() As String
            mLine = mReadStream.ReadLine
            Do Until mLine Is Nothing
                ' Field 0 is the tag that picks a handler, and the whole split array is passed on.
                ' For MSG lines, field 1 names which message string receives the text.
                mStr = Split(mLine, ",")
                mArrangstr = Trim(mStr(0))
                If mArrangstr = "LAB" Or mArrangstr = "BTN" Or mArrangstr = "CHB" _
                    Or mArrangstr = "TOT" Or mArrangstr = "GRB" Or mArrangstr = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, mStr)
                End If
                If mArrangstr = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl, mStr)
                End If
                If mArrangstr = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl, mStr)
                End If
                If mArrangstr = "FRM" Then
                    ShowLangForm(Me, mStr)
                End If
                If mArrangstr = "TST" Or mArrangstr = "TSP" Then
                    ShowLangToolStrip(Me, mStr)
                End If
                If mArrangstr = "GRD" Then
                    ShowLangGrid(Me, Me.GridView, mStr)
                End If
                ' These strings are kept on the form for later prompts. For example, mErrorMsg is
                ' the prefix of the database error shown in CleckPermission.
                If mArrangstr = "MSG" Then
                    If mStr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mStr(1), mStr)
                    End If
                    If mStr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mStr(1), mStr)
                    End If
                End If
                mLine = mReadStream.ReadLine
                ' Reading stops at the first blank or whitespace-only line, so any entries after
                ' it are ignored. At end of file ReadLine returns Nothing and Trim turns that into
                ' an empty string, so this Exit Do ends the loop there too.
                If Trim(mLine).length = 0 Then
                    Exit Do
                End If
            Loop
            mReadStream.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage, but reads &lt;form name&gt;FHD.ns and targets
    ''' TabControlFHD and GridViewSeekpo. It has no MSG handling and does not clear the combos.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mLinecount As Integer = 0
        Dim mStiename As String = ""
        Dim mReadFileName As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(mReadFileName) = False Then
            Exit Sub
        End If
        Using mReadStream As StreamReader = File.OpenText(mReadFileName)
            Dim mLine As String
            Dim mArrangstr As String
            Dim mStr() As String
            mLine = mReadStream.ReadLine
            Do Until mLine Is Nothing
                mStr = Split(mLine, ",")
                mArrangstr = Trim(mStr(0))
                If mArrangstr = "LAB" Or mArrangstr = "BTN" Or mArrangstr = "CHB" _
                    Or mArrangstr = "TOT" Or mArrangstr = "GRB" Or mArrangstr = "TAB" Then
                    ShowLangText(Me, Me.TabControlFHD, Me.ToolTip, mStr)
                End If
                If mArrangstr = "RBT" Then
                    ShowLangRadio(Me, Me.TabControlFHD, mStr)
                End If
                If mArrangstr = "CMB" Then
                    ShowLangCombo(Me, Me.TabControlFHD, mStr)
                End If
                If mArrangstr = "FRM" Then
                    ShowLangForm(Me, mStr)
                End If
                If mArrangstr = "TST" Or mArrangstr = "TSP" Then
                    ShowLangToolStrip(Me, mStr)
                End If
                If mArrangstr = "GRD" Then
                    ShowLangGrid(Me, Me.GridViewSeekpo, mStr)
                End If
                mLine = mReadStream.ReadLine
                If Trim(mLine).length = 0 Then
                    Exit Do
                End If
            Loop
            mReadStream.Close()
        End Using
    End Sub
    Private Sub SetEdition()
        ' In the "L" edition the no-VAT total and the grid column with field name Vatcalc are
        ' hidden, and the buy type can't be changed.
        If myEdition = "L" Then
            Dim mVatcalc As DevExpress.XtraGrid.Columns.GridColumn = GridView.Columns("Vatcalc")
            LbTotalnovat.Visible = False
            TxtTotalnovat.Visible = False
            mVatcalc.Visible = False
            ComboBuytype.Enabled = False
        End If
    End Sub
    Private Sub CleckPermission()
        ' Picks the provider classes from myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for
        ' MySQL. Each call replaces the shared myConn and myCmd, and any other value leaves the
        ' previous objects in place.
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
        Dim mSqlpr As String = ""
        Dim mFormname As String = Me.Name
        Try
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()
            With myCmd
                ' OleDb matches ? placeholders by position and ignores parameter names, so the
                ' user code must be added before the form name. The other providers match the @
                ' names.
                If myDatabasetype = 0 Then
                    mSqlpr = "Select * From Permission Where Usercode=? "
                    mSqlpr &= "And Formname=?"
                Else
                    mSqlpr = "Select * From Permission Where Usercode=@Usercode "
                    mSqlpr &= "And Formname=@Formname"
                End If
                .CommandType = CommandType.Text
                .CommandText = mSqlpr
                Dim mParamUser As Object = .CreateParameter
                mParamUser.ParameterName = "@Usercode"
                mParamUser.Value = myUserCode
                .Parameters.Add(mParamUser)
                Dim mParamForm As Object = .CreateParameter
                mParamForm.ParameterName = "@Formname"
                mParamForm.Value = mFormname
                .Parameters.Add(mParamForm)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, no toolbar button is disabled, the
            ' form stays open and the m permission fields keep their prior values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased so "n" counts as "N". Only an exact "N" removes a right,
                ' and any other value, including an empty or null field, leaves the action
                ' enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays available while either adding or editing is allowed.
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
                    ' The close is queued through BeginInvoke so it runs after the current Load
                    ' handler has returned instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any error the message is prefixed with mErrorMsg from the language file. No
            ' buttons are disabled and the form stays open.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up moves it back with Shift+Tab. The
    ''' function keys map to save, delete, clear, print ("P"), design ("D"), close and SwitchMode.
    ''' The Ctrl test comes after them, so a plain L press does nothing here.
    ''' </summary>
    Private Sub Frm_po_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                ' The form name reaches the language editor through the shared
                ' myFormParameterStrA, which must be set before the dialog opens.
                myFormParameterStrA = Me.Name
                Dim mFrmChildLanguage As New Frm_language
                If myFormSize = "ORG" Then
                    mFrmChildLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mFrmChildLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                mFrmChildLanguage.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                mFrmChildLanguage.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the F4 key.
    ''' </summary>
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
End Class
