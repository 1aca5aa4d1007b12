' Localizes Frm_sale and sets up its starting state. A per-form language file is read one line at
' a time, and each comma-separated record is sent by its first field to helpers that relabel
' controls, the grid and the toolbar, or that fill message fields used elsewhere in the form. A
' second file does the same for the FHD tab control and its grid. Edition and permission checks
' hide columns and disable toolbar buttons. ClearText and the parameter helpers reuse the shared
' myConn and myCmd, which CleckPermission creates for the provider chosen by myDatabasetype.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    'Language file
    Private Sub SetLanguage()
        ' The path is the startup folder, then Language, then the form's Name with ".ns". If that
        ' file is missing, the method returns and the designer texts and combo items stay as they
        ' are.
        Dim FileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(FileName) Then Exit Sub
        Using Reader = File.OpenText(FileName)
            ' All six combo item lists are emptied before any record is read, so the items they
            ' hold afterwards come only from this file's records.
            ComboArmember.Items.Clear()
            ComboArpricetype.Items.Clear()
            ComboPrinttaxtype.Items.Clear()
            ComboPrinttemptype.Items.Clear()
            ComboSaletype.Items.Clear()
            ComboTaxtype.Items.Clear()
            Dim LineStr As String = Reader.ReadLine()
            Do While Not LineStr Is Nothing
                Dim TextStr() As String
                ' Every comma starts a new field, so a text that contains a comma is split across
                ' extra fields. Field 0 is the record kind.
                TextStr = Split(LineStr, ",")
                Dim FormPart As String = Trim(TextStr(0))
                ' The kind checks are separate Ifs rather than ElseIf. A line whose kind matches
                ' none of them is skipped.
                If FormPart = "LAB" Or FormPart = "BTN" Or FormPart = "CHB" Or FormPart = "TOT" Or FormPart = "GRB" Or FormPart = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, TextStr)
                End If
                If FormPart = "RBT" Then
                    ShowLangRadio(Me, TabControl, TextStr)
                End If
                If FormPart = "CMB" Then
                    ShowLangCombo(Me, TabControl, TextStr)
                End If
                If FormPart = "FRM" Then
                    ShowLangForm(Me, TextStr)
                End If
                If FormPart = "TST" Or FormPart = "TSP" Then
                    ShowLangToolStrip(Me, TextStr)
                End If
                If FormPart = "GRD" Then
                    ShowLangGrid(Me, GridView, TextStr)
                End If
                If FormPart = "MSG" Then
                    ' Unlike field 0, the key in field 1 is not trimmed, so it must match exactly.
                    ' A MSG line with no comma has no field 1, and the IndexOutOfRangeException
                    ' leaves this method, because it has no Try.
                    If TextStr(1) = "ADD" Then
                        ' ShowLangMSG receives both the key and the whole field array. Its result
                        ' is stored in a form field, and the form shows that field later instead
                        ' of a fixed string.
                        mAddMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN5" Then
                        mWarningMsg5 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN6" Then
                        mWarningMsg6 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN7" Then
                        mWarningMsg7 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN8" Then
                        mWarningMsg8 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN9" Then
                        mWarningMsg9 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN10" Then
                        mWarningMsg10 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN11" Then
                        mWarningMsg11 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN12" Then
                        mWarningMsg12 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN13" Then
                        mWarningMsg13 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN14" Then
                        mWarningMsg14 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN15" Then
                        mWarningMsg15 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN16" Then
                        mWarningMsg16 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "WAN17" Then
                        mWarningMsg17 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "SALE1" Then
                        mSaleMsg1 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "SALE2" Then
                        mSaleMsg2 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "DUP2" Then
                        mDupTaxMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "DUPST" Then
                        mDupMsg2 = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    If TextStr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                    ' mErrorMsg is the prefix in the Catch message boxes of CleckPermission and
                    ' ClearText. If no ERR record is loaded, those boxes show only the exception
                    ' text.
                    If TextStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(TextStr(1), TextStr)
                    End If
                End If
                Dim ItemStr As String
                ItemStr = Reader.ReadLine()
                ' Reading stops at the first blank line as well as at end of file, because
                ' Trim(Nothing) returns an empty string. For example, with lines A, blank, B, line
                ' B is never applied.
                If Trim(ItemStr).Length = 0 Then Exit Do
                LineStr = ItemStr
            Loop
            Reader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads the FHD file in the same format but applies it to TabControlFHD and GridViewSeeksale.
    ''' It neither clears combo items nor reads MSG records.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim count As Integer = 0
        Dim control_type As String = ""
        Dim FileName As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(FileName) Then Exit Sub
        Using Reader = File.OpenText(FileName)
            Dim LineStr As String = Reader.ReadLine()
            Do While Not LineStr Is Nothing
                Dim TextStr() As String
                TextStr = Split(LineStr, ",")
                Dim FormPart As String = Trim(TextStr(0))
                If FormPart = "LAB" Or FormPart = "BTN" Or FormPart = "CHB" Or FormPart = "TOT" Or FormPart = "GRB" Or FormPart = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, TextStr)
                End If
                If FormPart = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, TextStr)
                End If
                If FormPart = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, TextStr)
                End If
                If FormPart = "FRM" Then
                    ShowLangForm(Me, TextStr)
                End If
                If FormPart = "TST" Or FormPart = "TSP" Then
                    ShowLangToolStrip(Me, TextStr)
                End If
                If FormPart = "GRD" Then
                    ShowLangGrid(Me, GridViewSeeksale, TextStr)
                End If
                Dim ItemStr As String
                ItemStr = Reader.ReadLine()
                ' As in SetLanguage, a blank line or end of file ends the loop, so records after a
                ' blank line are ignored.
                If Trim(ItemStr).Length = 0 Then Exit Do
                LineStr = ItemStr
            Loop
            Reader.Close()
        End Using
    End Sub
    Private Sub SetEdition()
        ' For edition "L", the VAT, serial-number and location columns, the no-VAT total, the
        ' reduce button and the member selector are hidden, and the sale type is locked. Each
        ' column is looked up by field name and must exist, or setting Visible on Nothing throws.
        If myEdition = "L" Then
            Dim Vatcalc As GridColumn = GridView.Columns("Vatcalc")
            Dim SNshow As GridColumn = GridView.Columns("SNshow")
            Dim Locationcode As GridColumn = GridView.Columns("Locationcode")
            LbTotalnovat.Visible = False
            TxtTotalnovat.Visible = False
            Vatcalc.Visible = False
            SNshow.Visible = False
            Locationcode.Visible = False
            BtnCalcreduce.Visible = False
            ComboSaletype.Enabled = False
            LbArmember.Visible = False
            ComboArmember.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Loads this user's rights for this form from the Permission table and disables toolbar
    ''' buttons to match. It also creates the shared connection and command used later by ClearText.
    ''' </summary>
    Private Sub CleckPermission()
        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were.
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
        Dim txtSql As String = ""
        Dim FormName As String = Me.Name
        Try
            With myConn
                ' The connection is closed first because ConnectionString cannot be changed while
                ' it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With OLE DB both placeholders become "?" and are bound by position, so the
            ' parameters must be added in this same order: Usercode, then Formname.
            txtSql = "Select * From Permission Where Usercode=" & QueryParamName("Usercode") & " "
            txtSql = txtSql & "And Formname=" & QueryParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = txtSql
                .Connection = myConn
                .Parameters.Clear()
                AddQueryParam("Usercode", myUserCode)
                AddQueryParam("Formname", FormName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, the permission fields keep their
            ' earlier values and every button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so "n" counts as "N". Only "N" denies a right; "Y", an
                ' empty string or a DBNull (which becomes "") all allow it.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled while either adding or editing is allowed.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke posts Close to the message queue, so the form closes after the
                ' current handler finishes instead of inside it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
            myCmd.Parameters.Clear()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Function QueryParamName(ByVal Name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & Name
    End Function
    Private Sub AddQueryParam(ByVal Name As String, ByVal Value As Object)
        Dim Param As IDbDataParameter = myCmd.CreateParameter()
        ' The name always carries "@". The OLE DB provider matches text-command parameters by
        ' position, so the name matters only to the other two providers.
        Param.ParameterName = "@" & Name
        Param.Value = Value
        myCmd.Parameters.Add(Param)
    End Sub
    'KeyDown
    Private Sub Frm_sale_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab. The function
        ' keys run save, delete, clear, print or design, close the form, or switch the mode text.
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
            Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim DialogLanguage As New Frm_language
                ' "ORG" places the dialog at the stored screen point, and "FHD" centres it. With
                ' any other value, the dialog keeps its own start position.
                If myFormSize = "ORG" Then
                    DialogLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    DialogLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                DialogLanguage.ShowDialog()
                DialogLanguage.Dispose()
            End If
        End If
    End Sub
    'KeyPress
    Private Sub Frm_sale_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it is not processed further after KeyDown has
        ' already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    'ToolStripClear
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    'ClearText
    Private Sub ClearText()
        ' Resets the form to add mode: the person code, dates, customer fields and totals are
        ' cleared, then the temp, serial-number, reduce and promotion data are reset.
        Dim myQuery As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With mySameuser "Y", the person field gets the stored Personcode when a row matches
            ' the user code, and otherwise the user code itself. Any other value leaves the field
            ' blank.
            If mySameuser = "Y" Then
                myQuery = "Select * From Personcode Where Personcode=" & QueryParamName("Personcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myQuery
                    .Connection = myConn
                    .Parameters.Clear()
                    AddQueryParam("Personcode", myUserCode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                Else
                    TxtPersoncode.Text = myUserCode
                End If
                mySqldr.Close()
                myCmd.Parameters.Clear()
            Else
                TxtPersoncode.Text = ""
            End If
            Text = SetMode(mFormtext, "Add")
            ' When myWorkround is "N", the working day becomes today and the round code is
            ' cleared. Otherwise the current myTransday carries over into every date field set
            ' below.
            If myWorkround = "N" Then
                myTransday = Now.Date
                myRoundcode = ""
            End If
            TxtDocno.Text = ""
            TxtRefdoc.Text = ""
            TxtDays.DateTime = myTransday
            TxtTimes.Text = Timenow()
            mCreditmoney = 0
            TxtArcode.Text = ""
            TxtArtitle.Text = ""
            TxtArname.Text = ""
            TxtAraddr1.Text = ""
            TxtAraddr2.Text = ""
            TxtAremail.Text = ""
            TxtArtel.Text = ""
            TxtArfax.Text = ""
            TxtArtaxid.Text = ""
            TxtArbranchcode.Text = ""
            ComboArpricetype.Text = myPricetype
            ComboArmember.SelectedIndex = 0
            TxtPromotioncode.Text = ""
            ComboSaletype.SelectedIndex = 0
            TxtDateline.DateTime = myTransday
            TxtSendday.DateTime = myTransday
            ' mySetTax holds a 1-based tax type, so "2" selects index 1. A non-numeric value
            ' throws InvalidCastException, which the Catch below reports.
            ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
            TxtTaxdoc.Text = ""
            TxtTaxrate.Value = myTaxrate
            TxtTotalamount.Value = 0
            TxtTotalreducepercent.Value = 0
            TxtTotalreducemoney.Value = 0
            TxtTotalpromotion.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotaltax.Value = 0
            TxtRefdeposit.Text = ""
            TxtTotaldeposit.Value = 0
            TxtTotalremain.Value = 0
            TxtTotalnovat.Value = 0
            TxtComments.Text = ""
            ComboPrinttaxtype.SelectedIndex = 0
            ComboPrinttemptype.SelectedIndex = 0
            ' Tax type index 2, the third entry, shows the temp-print selector. Any other tax type
            ' shows the tax-print selector.
            If ComboTaxtype.SelectedIndex <> 2 Then
                ComboPrinttaxtype.Visible = True
                ComboPrinttemptype.Visible = False
            Else
                ComboPrinttaxtype.Visible = False
                ComboPrinttemptype.Visible = True
            End If
            ' Both run flags are reset to "N" so that a new record starts without them.
            mChkrundoc = "N"
            mChkruntax = "N"
            myConn.Close()
            SetTemp()
            SetTempSN()
            SetTempReduce()
            ' The promotion setup uses the document date that was just reset, which is myTransday.
            SetPromotion(TxtDays.DateTime)
            TxtDocno.Focus()
        Catch ex As Exception
            ' A failure stops the reset partway through, so fields already cleared stay cleared
            ' and the later resets, including the promotion setup, do not run.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
