' Prepares the receiving form when it opens and handles its keyboard shortcuts. The load handler
' sets the order: language files relabel controls and fill the message fields, edition and
' work-branch flags hide or lock grid columns, the caption is saved, the user's permission row
' disables toolbar actions or closes the form, the layout is set for one of two screen sizes, and
' then ClearText runs. State is shared through globals such as myFormSize, myDatabasetype, myConn,
' myCmd and mySqldr. The m*Msg fields filled here are read elsewhere, and mErrorMsg is already
' used by the permission check.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.LookAndFeel
Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_recv
   
    Private Sub Frm_recv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myVersion = "SS" Then
            Me.BtnBarcode.Visible = False
        End If
        ' SetLanguage runs right after this call and reads Language\<form name>.ns under the
        ' startup folder.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ' SetEdition runs before the work-branch block, so in edition "L" the Locationcode column
        ' is both hidden there and locked here.
        SetEdition()
        '******************************
        'Work branch
        '******************************
        If myWorkBranch = "Y" Then
            ' When myWorkBranch is "Y" the location column stays visible but cannot be edited or
            ' focused, so the grid skips it during entry.
            Dim Col As GridColumn = GridView.Columns("Locationcode")
            Col.OptionsColumn.AllowEdit = False
            Col.OptionsColumn.AllowFocus = False
        End If
        ' The caption is saved after SetLanguage may have replaced it from an FRM line, and before
        ' F12 can change Me.Text through SwitchMode.
        mFormtext = Me.Text
        ' If Canopen is "N", the close is only posted, so Formsizemode and ClearText still run
        ' before the form closes.
        CleckPermission()
        Me.Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" are handled; any other myFormSize keeps the designer layout. The FHD
    ''' grid is 272 pixels taller (503 against 231), and both rows of total controls move down by
    ''' the same 272 (458 to 730, 485 to 757), so they stay just under the grid.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            Me.TabControlFHD.Visible = False
            Me.GridControl.Size = New System.Drawing.Size(978, 231)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 458)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 458)
            Me.BtnInsertrow.Location = New System.Drawing.Point(76, 458)
            Me.LbTotalamount.Location = New System.Drawing.Point(116, 461)
            Me.TxtTotalamount.Location = New System.Drawing.Point(193, 458)
            Me.LbTotalreducepercent.Location = New System.Drawing.Point(315, 461)
            Me.TxtTotalreducepercent.Location = New System.Drawing.Point(399, 458)
            Me.LbTotalreducemoney.Location = New System.Drawing.Point(521, 461)
            Me.TxtTotalreducemoney.Location = New System.Drawing.Point(607, 458)
            Me.LbTotalnovat.Location = New System.Drawing.Point(765, 461)
            Me.TxtTotalnovat.Location = New System.Drawing.Point(859, 458)
            Me.BtnMoveuprow.Location = New System.Drawing.Point(10, 485)
            Me.BtnMovedownrow.Location = New System.Drawing.Point(43, 485)
            Me.LbTotaltrade.Location = New System.Drawing.Point(97, 487)
            Me.TxtTotaltrade.Location = New System.Drawing.Point(193, 484)
            Me.LbTotaltax.Location = New System.Drawing.Point(324, 487)
            Me.TxtTotaltax.Location = New System.Drawing.Point(399, 484)
            Me.LbTotalall.Location = New System.Drawing.Point(521, 487)
            Me.TxtTotalall.Location = New System.Drawing.Point(607, 484)
            Me.LbTotalremain.Location = New System.Drawing.Point(778, 487)
            Me.TxtTotalremain.Location = New System.Drawing.Point(859, 484)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            Me.TabControlFHD.Visible = True
            Me.GridControl.Size = New System.Drawing.Size(978, 503)
            Me.BtnAddItem.Location = New System.Drawing.Point(10, 730)
            Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 730)
            Me.BtnInsertrow.Location = New System.Drawing.Point(76, 730)
            Me.LbTotalamount.Location = New System.Drawing.Point(116, 733)
            Me.TxtTotalamount.Location = New System.Drawing.Point(193, 730)
            Me.LbTotalreducepercent.Location = New System.Drawing.Point(315, 733)
            Me.TxtTotalreducepercent.Location = New System.Drawing.Point(399, 730)
            Me.LbTotalreducemoney.Location = New System.Drawing.Point(521, 733)
            Me.TxtTotalreducemoney.Location = New System.Drawing.Point(607, 730)
            Me.LbTotalnovat.Location = New System.Drawing.Point(765, 733)
            Me.TxtTotalnovat.Location = New System.Drawing.Point(859, 730)
            Me.BtnMoveuprow.Location = New System.Drawing.Point(10, 757)
            Me.BtnMovedownrow.Location = New System.Drawing.Point(43, 757)
            Me.LbTotaltrade.Location = New System.Drawing.Point(97, 759)
            Me.TxtTotaltrade.Location = New System.Drawing.Point(193, 756)
            Me.LbTotaltax.Location = New System.Drawing.Point(324, 759)
            Me.TxtTotaltax.Location = New System.Drawing.Point(399, 756)
            Me.LbTotalall.Location = New System.Drawing.Point(521, 759)
            Me.TxtTotalall.Location = New System.Drawing.Point(607, 756)
            Me.LbTotalremain.Location = New System.Drawing.Point(778, 759)
            Me.TxtTotalremain.Location = New System.Drawing.Point(859, 756)
            ' In FHD mode only, the date range starts and ends today, and the second tab gets its
            ' own language file and data from SetTempSeek.
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            Me.SetLanguageFHD()
            Me.SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        ' For example, a form named Frm_recv reads Language\Frm_recv.ns. If the file is missing,
        ' the method returns before the combos are cleared, so the designer items, texts and
        ' message fields stay as they were.
        Dim mfilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mfilename) Then
            Exit Sub
        End If
        ' The buy-type and tax-type lists are emptied only once the file is known to exist.
        ComboBuytype.Items.Clear()
        ComboTaxtype.Items.Clear()
        Using sr = File.OpenText(mfilename)
            Dim s As String = sr.ReadLine
            Dim val As String()
            Dim myType As String
            Do Until s Is Nothing
                ' Each line is comma-separated. Only the first field, the type code, is trimmed;
                ' the whole array goes to the helper for that code, and unknown codes are ignored.
                val = Split(s, ",")
                myType = Trim(val(0))
                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, val)
                End If
                If myType = "RBT" Then
                    ShowLangRadio(Me, TabControl, val)
                End If
                If myType = "CMB" Then
                    ShowLangCombo(Me, TabControl, val)
                End If
                If myType = "FRM" Then
                    ShowLangForm(Me, val)
                End If

                If myType = "TST" Or myType = "TSP" Then
                    ShowLangToolStrip(Me, val)
                End If
                If myType = "GRD" Then
                    ShowLangGrid(Me, GridView, val)
                End If
                ' For MSG lines the second field picks the target message field, compared
                ' untrimmed, so "MSG,ADD,..." matches but "MSG, ADD,..." does not. If a key
                ' appears twice, the later line wins, and unknown keys are skipped.
                If myType = "MSG" Then
                    If val(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN5" Then
                        mWarningMsg5 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN6" Then
                        mWarningMsg6 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN7" Then
                        mWarningMsg7 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN8" Then
                        mWarningMsg8 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN9" Then
                        mWarningMsg9 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN10" Then
                        mWarningMsg10 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN11" Then
                        mWarningMsg11 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN12" Then
                        mWarningMsg12 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "WAN13" Then
                        mWarningMsg13 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "BUY1" Then
                        mBuyMsg1 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "BUY2" Then
                        mBuyMsg2 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "DUPST" Then
                        mDupMsg2 = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(val(1), val)
                    End If
                    If val(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(val(1), val)
                    End If
                End If

                s = sr.ReadLine
                ' VB's Trim returns an empty string for Nothing, so this ends the loop both at end
                ' of file and at the first blank or whitespace-only line. Any lines after a blank
                ' line are never read.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads &lt;form name&gt;FHD.ns in the same line format as SetLanguage, but applies it to
    ''' TabControlFHD and the GridViewSeekrecv grid. It handles no MSG lines and does not clear any
    ''' combo, so the message texts come only from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mfilename As String
        Dim i As Integer
        Dim mname As String
        i = 0
        mname = ""

        mfilename = Application.StartupPath & "\Language\" & Me.Name & "FHD" & ".ns"
        If Not File.Exists(mfilename) Then
            Exit Sub
        End If

        Using sr = File.OpenText(mfilename)

            Dim s As String = sr.ReadLine
            Dim val As String()
            Dim myType As String
            Do Until s Is Nothing
                val = Split(s, ",")
                myType = Trim(val(0))
                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, val)
                End If

                If myType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, val)
                End If
                If myType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, val)
                End If
                If myType = "FRM" Then
                    ShowLangForm(Me, val)
                End If

                If myType = "TST" Or myType = "TSP" Then
                    ShowLangToolStrip(Me, val)
                End If
                If myType = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekrecv, val)
                End If
                s = sr.ReadLine
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Edition "L" hides the VAT-calculation, serial-number and location columns and the
    ''' total-without-VAT pair, and locks the buy type. Other editions keep the designer settings.
    ''' </summary>
    Private Sub SetEdition()
        If myEdition = "L" Then
            Dim ColV As GridColumn = GridView.Columns("Vatcalc")
            Dim ColSN As GridColumn = GridView.Columns("SNshow")
            Dim ColL As GridColumn = GridView.Columns("Locationcode")
            Me.LbTotalnovat.Visible = False
            Me.TxtTotalnovat.Visible = False
            ColV.Visible = False
            ColSN.Visible = False
            ColL.Visible = False
            ComboBuytype.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Creates a fresh connection and command for the provider chosen by myDatabasetype: 0 is
    ''' OleDb, 1 is SQL Server and 2 is MySQL. Any other value reuses whatever objects myConn and
    ''' myCmd already hold.
    ''' </summary>
    Private Sub CleckPermission()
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

        Dim sql As String = ""
        Dim mName As String = Me.Name
        Try
            With myConn
                ' A connection left open elsewhere is closed first, so the connection string can
                ' be replaced before Open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mUserMark As String = "@Usercode"
            Dim mFormMark As String = "@Formname"
            ' OleDb matches "?" placeholders by position, not by name, so the user-code parameter
            ' must be added before the form-name parameter to match the SQL order. The other two
            ' providers bind the @ names.
            If myDatabasetype = 0 Then
                mUserMark = "?"
                mFormMark = "?"
            End If
            sql = "Select * From Permission Where Usercode=" & mUserMark & " "
            sql = sql & "And Formname=" & mFormMark

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@Usercode"
                ' Appending "" turns Nothing into an empty string, so the parameter never carries
                ' a null value.
                prm.Value = myUserCode & ""
                .Parameters.Add(prm)
                prm = .CreateParameter()
                prm.ParameterName = "@Formname"
                prm.Value = mName & ""
                .Parameters.Add(prm)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used. With no row, the m-permission fields and
            ' toolbar buttons stay unchanged and the form opens normally.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" counts as "N". Only exactly "N" removes a right;
                ' any other value, including empty, leaves the button enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays available while either adding or editing is allowed; it is disabled
                ' only when both are "N".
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
                    ' BeginInvoke posts Close to the message queue, so it runs after Frm_recv_Load
                    ' returns instead of during it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            ' The prefix comes from the ERR line that SetLanguage loaded before this method ran.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by simulating Tab, and Up simulates Shift+Tab. The other
    ''' keys are shortcuts: F2 saves, F3 deletes, F4 clears, F5 and F6 call PrintData with "P" and
    ''' "D", F9 closes and F12 toggles the caption through SwitchMode.
    ''' </summary>
    Private Sub Frm_recv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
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
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' "=" binds tighter than "And", so this reads as Control held and key L. The language
            ' editor is not offered in the "SS" version.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion = "SS" Then
                    Exit Sub
                End If
                ' The editor gets the form name through the global myFormParameterStrA rather than
                ' a constructor argument.
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                ' The editor is placed at myScreenX and myScreenY in ORG mode and centered in FHD
                ' mode. It is shown modally and disposed once it closes.
                If myFormSize = "ORG" Then
                    F.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    F.StartPosition = FormStartPosition.CenterScreen
                End If
                F.ShowDialog()
                F.Dispose()
            End If
        End If
    End Sub
End Class
