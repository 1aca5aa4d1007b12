' Part of the Frm_arreduce form that arranges its layout, loads translated text, applies user
' permissions, handles keyboard shortcuts and resets the entry fields. Formsizemode picks one of
' two layouts, and the FHD layout also loads its own language file and calls SetTempSeek.
' SetLanguage and SetLanguageFHD read comma-separated lines from a per-form .ns file and pass each
' line, by its first field, to the shared ShowLang helpers. SetLanguage also fills the message
' fields used later in dialogs, such as mErrorMsg in CleckPermission. ClearText puts the form back
' into Add mode with defaults from shared settings.
Imports System.Data.SqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Dialogs

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the values "ORG" and "FHD" of myFormSize change anything; any other value leaves the
    ''' designer layout as it is. The FHD branch moves the bottom rows down by the same 268 pixels
    ''' that the grid grows: the grid height goes from 255 to 523, button row y from 456 to 724, and
    ''' totals row y from 487 to 755.
    ''' </summary>
    Private Sub Formsizemode()

        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New System.Drawing.Size(978, 255)
            BtnAddItem.Location = New System.Drawing.Point(10, 456)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 456)
            LbOldmoney.Location = New System.Drawing.Point(83, 461)
            TxtOldmoney.Location = New System.Drawing.Point(166, 458)
            LbNewmoney.Location = New System.Drawing.Point(345, 461)
            TxtNewmoney.Location = New System.Drawing.Point(422, 458)
            LbNewdiff.Location = New System.Drawing.Point(608, 461)
            TxtNewdiff.Location = New System.Drawing.Point(651, 458)
            LbNewtax.Location = New System.Drawing.Point(829, 461)
            TxtNewtax.Location = New System.Drawing.Point(865, 458)
            LbNewall.Location = New System.Drawing.Point(80, 490)
            TxtNewall.Location = New System.Drawing.Point(166, 487)
            TxtTotalamount.Location = New System.Drawing.Point(298, 487)
            TxtTotaltrade.Location = New System.Drawing.Point(399, 487)
            TxtTotaltax.Location = New System.Drawing.Point(494, 487)
            TxtTotalall.Location = New System.Drawing.Point(582, 487)
            TxtTotalreduce.Location = New System.Drawing.Point(685, 487)
            TxtTotalnovat.Location = New System.Drawing.Point(788, 487)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(978, 523)
            BtnAddItem.Location = New System.Drawing.Point(10, 724)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 724)
            LbOldmoney.Location = New System.Drawing.Point(83, 729)
            TxtOldmoney.Location = New System.Drawing.Point(166, 726)
            LbNewmoney.Location = New System.Drawing.Point(345, 729)
            TxtNewmoney.Location = New System.Drawing.Point(422, 726)
            LbNewdiff.Location = New System.Drawing.Point(608, 729)
            TxtNewdiff.Location = New System.Drawing.Point(651, 726)
            LbNewtax.Location = New System.Drawing.Point(829, 729)
            TxtNewtax.Location = New System.Drawing.Point(865, 726)
            LbNewall.Location = New System.Drawing.Point(80, 758)
            TxtNewall.Location = New System.Drawing.Point(166, 755)
            TxtTotalamount.Location = New System.Drawing.Point(298, 755)
            TxtTotaltrade.Location = New System.Drawing.Point(399, 755)
            TxtTotaltax.Location = New System.Drawing.Point(494, 755)
            TxtTotalall.Location = New System.Drawing.Point(582, 755)
            TxtTotalreduce.Location = New System.Drawing.Point(685, 755)
            TxtTotalnovat.Location = New System.Drawing.Point(788, 755)
            ' The date range is set to today before SetTempSeek runs, so both dates already hold
            ' today when it is called.
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()

        End If

    End Sub

    ''' <summary>
    ''' Reads the .ns file line by line, splits each line on commas and uses the trimmed first field
    ''' as a tag that selects the helper. If the file is missing, the method returns at once, and
    ''' designer text and all message fields keep their current values.
    ''' </summary>
    Private Sub SetLanguage()

        Dim myLine As String
        Dim mySplit() As String
        Dim mySplitrad() As String
        Dim mySplitcmb() As String
        Dim mySplitform() As String
        Dim mySplittst() As String
        Dim mySplitgrid() As String
        Dim mySplitmsg() As String
        Dim myTag As String
        Dim myFile As String


        ' For example, a form named Frm_arreduce reads StartupPath\Language\Frm_arreduce.ns.
        myFile = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not (System.IO.File.Exists(myFile)) Then

            Exit Sub

        End If

        ' The three combo boxes are emptied before any line is read, so a file with no CMB lines
        ' leaves them with no items.
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(myFile)

            '========================== Setall to blank ==========================
            ComboArpricetype.Items.Clear() : ComboSaletype.Items.Clear() : ComboTaxtype.Items.Clear()

            myLine = sr.ReadLine
            ' Reading stops at the end of the file or at the first blank or whitespace-only line,
            ' and any lines after that blank line are ignored.
            Do While Not (myLine Is Nothing)
                mySplit = Split(myLine, ",")
                ' Split always returns at least one element, so field 0 exists even for a line
                ' without commas. Tag tests are exact and case-sensitive after trimming.
                myTag = Trim(mySplit(0))

                '========================== If Tag is LAB BTN CHB GRB TOT then Set Text ==========================

                If myTag = "LAB" Or myTag = "BTN" Or myTag = "CHB" Or myTag = "TOT" Or myTag = "GRB" Or myTag = "TAB" Then
                    ' All plain-text tags share one helper, which gets the main TabControl and the
                    ' ToolTip; SetLanguageFHD passes TabControlFHD instead.
                    ShowLangText(Me, TabControl, ToolTip, mySplit)
                End If

                '========================== If Tag is RBT then Set Radio ==========================
                If myTag = "RBT" Then
                    ShowLangRadio(Me, TabControl, mySplit)
                End If

                '========================== If Tag is CMB then Set Combobox ==========================

                If myTag = "CMB" Then
                    ShowLangCombo(Me, TabControl, mySplit)
                End If

                '========================== If Tag is FRM then Set Form ==========================

                If myTag = "FRM" Then
                    ShowLangForm(Me, mySplit)
                End If


                '========================== If Tag is TST or TSP then Set Toolstriptext ==========================

                If myTag = "TST" Or myTag = "TSP" Then

                    ShowLangToolStrip(Me, mySplit)
                End If

                '========================== If Tag is GRD then Set Gridview ==========================

                If myTag = "GRD" Then

                    ShowLangGrid(Me, GridView, mySplit)

                End If
                '========================== If Tag is MSG then Set Message ==========================

                If myTag = "MSG" Then
                    ' A MSG line must have a second field, and that field is compared untrimmed,
                    ' so the key must match exactly with no spaces. Unknown keys are ignored, and
                    ' a repeated key overwrites the earlier text.
                    If mySplit(1) = "ADD" Then mAddMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "EDT" Then mEditMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN10" Then mWarningMsg10 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "ARR" Then mArMsg = ShowLangMSG(mySplit(1), mySplit)

                End If

                myLine = sr.ReadLine
                If Trim(myLine).Length = 0 Then Exit Do
            Loop
            sr.Close()

        End Using

    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads &lt;form name&gt;FHD.ns and targets
    ''' TabControlFHD and GridViewSeekarreduce. It does not clear the combo boxes and ignores MSG
    ''' lines, so messages come only from SetLanguage.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim P As Integer = 0
        Dim T As String = ""
        Dim myLine As String
        Dim mySplit() As String
        Dim mySplitrad() As String
        Dim mySplitcmb() As String
        Dim mySplitform() As String
        Dim mySplittst() As String
        Dim mySplitgrid() As String
        Dim mySplitmsg() As String
        Dim myTag As String
        Dim myFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If Not (System.IO.File.Exists(myFile)) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(myFile)
            myLine = sr.ReadLine
            Do While Not (myLine Is Nothing)
                mySplit = Split(myLine, ",")
                myTag = Trim(mySplit(0))
                If myTag = "LAB" Or myTag = "BTN" Or myTag = "CHB" Or myTag = "TOT" Or myTag = "GRB" Or myTag = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, mySplit)
                End If
                If myTag = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, mySplit)
                End If
                If myTag = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, mySplit)
                End If
                If myTag = "FRM" Then
                    ShowLangForm(Me, mySplit)
                End If
                If myTag = "TST" Or myTag = "TSP" Then
                    ShowLangToolStrip(Me, mySplit)
                End If
                If myTag = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekarreduce, mySplit)
                End If

                myLine = sr.ReadLine
                ' As in SetLanguage, a blank line or the end of the file (Trim of Nothing gives an
                ' empty string) ends the loop.
                If Trim(myLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Builds connection and command objects for the provider chosen by myDatabasetype: 0 OleDb, 1
    ''' SQL Server, 2 MySQL. It then reads the Permission row for myUserCode and this form's name,
    ''' and disables toolbar buttons or closes the form based on it.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim myWhere As String = ""
        Dim myForm As String = Me.Name
        Dim myMark1 As String = "@Usercode"
        Dim myMark2 As String = "@Formname"
        ' OleDb uses positional ? markers, so the parameters below must be added in the same order
        ' as the markers: user code first, then form name.
        If myDatabasetype = 0 Then myMark1 = "?" : myMark2 = "?"

        Try
            With myConn
                ' An open connection is closed first, because ADO.NET does not allow changing
                ' ConnectionString while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myWhere = "Select * From Permission Where Usercode=" & myMark1 & " "
            myWhere = myWhere & "And Formname=" & myMark2
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myWhere
                .Connection = myConn
                .Parameters.Clear()
                ' Parameters are created through the command and held as Object, so the same
                ' late-bound code works for all three providers.
                Dim myPar1 As Object = .CreateParameter()
                myPar1.ParameterName = "@Usercode"
                ' A Nothing user code is sent as an empty string rather than a null value.
                myPar1.Value = If(myUserCode, "")
                .Parameters.Add(myPar1)
                Dim myPar2 As Object = .CreateParameter()
                myPar2.ParameterName = "@Formname"
                myPar2.Value = myForm
                .Parameters.Add(myPar2)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is used. If no row matches, the permission fields are
            ' left unchanged and every button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" counts as "N". Any value other than N, including
                ' empty, leaves the matching feature allowed.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both adding and editing are denied, because one save
                ' button serves both.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is queued through BeginInvoke, so the form closes after the current event
                ' finishes rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If
            myConn.Close()

        Catch ex As Exception
            ' The exception text is prefixed with mErrorMsg, which holds text only if SetLanguage
            ' loaded an ERR message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends Shift+Tab to move it back. Other
    ''' keys map F2 to F9 to form actions: F5 prints with "P" and F6 with "D". F12 switches the
    ''' title through SwitchMode.
    ''' </summary>
    Private Sub Frm_arreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then SaveData()
            If e.KeyCode = Keys.F3 Then DeleteData()
            If e.KeyCode = Keys.F4 Then ClearText()
            If e.KeyCode = Keys.F5 Then PrintData("P")
            If e.KeyCode = Keys.F6 Then PrintData("D")
            If e.KeyCode = Keys.F9 Then Me.Close()
            If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)

            ' In VB, = binds tighter than And, so this test means Control held and the key is L.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    ' The form name is handed to Frm_language through the shared
                    ' myFormParameterStrA. The dialog is skipped when myVersion is "SS".
                    myFormParameterStrA = Me.Name
                    Dim x As Frm_language = New Frm_language
                    ' The ORG layout puts the dialog at the stored screen position, and the FHD
                    ' layout centers it.
                    If myFormSize = "ORG" Then x.Location = New Point(myScreenX, myScreenY)
                    If myFormSize = "FHD" Then x.StartPosition = FormStartPosition.CenterScreen
                    x.ShowDialog()
                    x.Dispose()
                End If
            End If
        End If
    End Sub
    Private Sub Frm_arreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' here so that no control processes it as a keystroke.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets every entry field for a new document and switches the title to Add mode.
    ''' </summary>
    Private Sub ClearText()

        Text = SetMode(mFormtext, "Add")

        ' When work rounds are off ("N"), the date resets to today and the round code is cleared.
        ' Otherwise the existing round date is kept and used for both the document date and the
        ' sale date below.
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
        ComboSaletype.SelectedIndex = 0
        ' mySetTax is one-based; for example, "2" selects index 1. A non-numeric value makes CInt
        ' throw.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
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
        ' SetTemp and SetTempSN run after the fields are reset, and focus then returns to the
        ' document number for the next entry.
        SetTemp()
        SetTempSN()
        TxtDocno.Focus()

    End Sub
End Class
