' Prepares this form when it loads and handles its keyboard shortcuts. Load reads captions from a
' language file and records the resulting caption. It then reads the user's permission row, which
' can disable toolbar actions or close the form, applies one of two fixed layouts, and resets the
' entry fields. Language files are comma-separated text under the Language folder, and the first
' field of each line picks the helper that applies it. ClearText is shared by Load, the clear
' button and F4, and it always returns the caption to Add mode.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters here. Text is captured only after SetLanguage, so any caption change made
    ''' by the language file becomes the base that ClearText later passes to SetMode. Permissions
    ''' are read before the layout and the reset.
    ''' </summary>
    Private Sub Frm_arinvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' If myFormSize is neither "ORG" nor "FHD", nothing is changed and the designer layout stays
    ''' as it is.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            ' The grid keeps the same width in both modes, and only its height changes (291 here,
            ' 560 in FHD). The controls below it are moved down by 270 pixels in FHD to match, for
            ' example 484 to 754 and 489 to 759.
            GridControl.Size = New System.Drawing.Size(976, 291)
            BtnRemoveItem.Location = New System.Drawing.Point(12, 484)
            LbTotalreducepercent.Location = New System.Drawing.Point(796, 489)
            TxtTotalall.Location = New System.Drawing.Point(857, 486)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(976, 560)
            BtnRemoveItem.Location = New System.Drawing.Point(12, 754)
            LbTotalreducepercent.Location = New System.Drawing.Point(796, 759)
            TxtTotalall.Location = New System.Drawing.Point(857, 756)
            ' The two date fields, the FHD language file and SetTempSeek are set up only in FHD
            ' mode, where TabControlFHD is visible.
            TxtBeginday.DateTime = Date.Now
            TxtEndday.DateTime = Date.Now
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Each line is split on commas, and field 0 picks the helper that applies the line to the
    ''' form, TabControl or GridView. A missing file leaves the designer captions unchanged.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFileName) Then
            Exit Sub
        End If

        Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
        Dim strOneLine As String
        Dim strField() As String
        Dim strHead As String
        Try
            strOneLine = objReader.ReadLine
            Do Until strOneLine Is Nothing
                strField = Split(strOneLine, ",")
                ' Split always returns at least one element, so field 0 exists even on a line with
                ' no comma.
                strHead = Trim(strField(0))
                '-------- Show collection --------
                If strHead = "LAB" Or strHead = "BTN" Or strHead = "CHB" Or strHead = "TOT" Or strHead = "GRB" Or strHead = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, strField)
                End If
                If strHead = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, strField)
                End If
                If strHead = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, strField)
                End If
                If strHead = "FRM" Then
                    Call ShowLangForm(Me, strField)
                End If
                If strHead = "TST" Or strHead = "TSP" Then
                    Call ShowLangToolStrip(Me, strField)
                End If
                If strHead = "GRD" Then
                    Call ShowLangGrid(Me, GridView, strField)
                End If
                ' MSG lines fill the form's message strings used elsewhere, such as mErrorMsg in
                ' CleckPermission. They need a second field, because strField(1) is read directly.
                If strHead = "MSG" Then
                    If strField(1) = "ADD" Then mAddMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "EDT" Then mEditMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "WAN1" Then mWarningMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strField(1), strField)
                    If strField(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(strField(1), strField)
                    If strField(1) = "DUP" Then mDupMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "DUP2" Then mDupMsg2 = ShowLangMSG(strField(1), strField)
                    If strField(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strField(1), strField)
                    If strField(1) = "ERR" Then mErrorMsg = ShowLangMSG(strField(1), strField)
                End If
                strOneLine = objReader.ReadLine()
                ' Trim of Nothing yields an empty string, so reading stops at the end of the file
                ' or at the first blank line. Any lines after a blank line are never applied.
                If Trim(strOneLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        Finally
            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage, but targets TabControlFHD and
    ''' GridViewSeekarinvoice and ignores MSG lines. The file name adds "FHD" before the extension.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim strHead As String
        Dim mLine As Integer = 0
        Dim mArrstr As String = ""
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(mFileName) Then
            Exit Sub
        End If
        Dim strField() As String
        Dim objReader As System.IO.StreamReader = System.IO.File.OpenText(mFileName)
        Dim strOneLine As String
        Try
            strOneLine = objReader.ReadLine
            Do Until strOneLine Is Nothing
                strField = Split(strOneLine, ",")
                strHead = Trim(strField(0))
                '-------- Show collection --------
                If strHead = "LAB" Or strHead = "BTN" Or strHead = "CHB" Or strHead = "TOT" Or strHead = "GRB" Or strHead = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, strField)
                End If
                If strHead = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, strField)
                End If
                If strHead = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, strField)
                End If
                If strHead = "FRM" Then
                    Call ShowLangForm(Me, strField)
                End If
                If strHead = "TST" Or strHead = "TSP" Then
                    Call ShowLangToolStrip(Me, strField)
                End If
                If strHead = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekarinvoice, strField)
                End If

                strOneLine = objReader.ReadLine()
                If Trim(strOneLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        Finally
            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Replaces myConn and myCmd with new provider objects chosen by myDatabasetype: 0 OleDb, 1 SQL
    ''' Server, 2 MySQL. For any other value they keep whatever they already refer to. The new
    ''' command starts with an empty parameter collection, so the two parameters added below are its
    ''' only ones.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mFormName As String
        Dim strSql As String = ""
        mFormName = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds ? placeholders by position, so for it the parameters must be added in
            ' the order Usercode, then Formname. The other providers match them by the @ names.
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
                Dim mParam As Object
                mParam = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mFormName
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, nothing is disabled and the form
            ' stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased before they are compared, so "n" also counts as a denial.
                ' Any value other than "N", including an empty one, leaves the action enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays available if either adding or editing is allowed. It is disabled only
                ' when both are "N".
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
                    ' The close is queued with BeginInvoke, so it runs after the Load handler has
                    ' finished rather than inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any failure, such as a connection or query error, the message is shown and the
            ' form stays open with all toolbar buttons left as designed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_arinvoice_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down Arrow move focus forward by sending Tab, and Up Arrow sends Shift+Tab to
        ' move back. The function keys are checked only when none of these three was pressed.
        If e.KeyCode = 13 Then
            SendKeys.SendWait("{Tab}")
        Else
            If e.KeyCode = 40 Then '  Down Arrow
                SendKeys.SendWait("{Tab}")
            Else
                If e.KeyCode = 38 Then ' Up Arrow
                    SendKeys.SendWait("+{Tab}")
                Else
                    ' These are the Keys values for F2 save, F3 delete, F4 clear, F5 print with
                    ' "P", F6 design with "D", F9 close and F12 mode switch.
                    If e.KeyCode = 113 Then
                        '-------- Call save sub in project --------
                        SaveData()
                    End If
                    If e.KeyCode = 114 Then
                        '-------- Call delete sub in project --------
                        DeleteData()
                    End If
                    If e.KeyCode = 115 Then
                        '-------- Call Cleartext sub in project --------
                        ClearText()
                    End If
                    If e.KeyCode = 116 Then
                        '-------- Call printdata sub in project --------
                        PrintData("P")
                    End If
                    If e.KeyCode = 117 Then
                        '-------- Call Designdata sub in project --------
                        PrintData("D")
                    End If

                    If e.KeyCode = 120 Then
                        '-------- Close popup Form --------
                        Me.Close()
                    End If
                    If e.KeyCode = 123 Then
                        '-------- Call SwitchMode function in module --------
                        Me.Text = SwitchMode(Me.Text)
                    End If
                    ' Ctrl+L opens the language form as a modal dialog unless myVersion is "SS".
                    ' It passes this form's name through myFormParameterStrA and places the dialog
                    ' according to the size mode.
                    If e.Control And e.KeyCode = Keys.L Then
                        If myVersion <> "SS" Then
                            myFormParameterStrA = Me.Name
                            Dim newFrmLanguage As Frm_language = New Frm_language()
                            If myFormSize = "ORG" Then newFrmLanguage.Location = New System.Drawing.Point(myScreenX, myScreenY)
                            If myFormSize = "FHD" Then newFrmLanguage.StartPosition = FormStartPosition.CenterScreen
                            newFrmLanguage.ShowDialog()
                            newFrmLanguage.Dispose()
                        End If
                    End If
                End If

            End If

        End If
    End Sub
    Private Sub Frm_arinvoice_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' and is not passed on as input.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(sender As Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the form back into Add mode by rebuilding the caption from mFormtext. It then empties
    ''' the header and party fields, sets both dates to today, zeroes the total and resets mShowall
    ''' to "N".
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtDocno.Text = "" : TxtDocday.DateTime = Date.Now : TxtDocdateline.DateTime = Date.Now : TxtArcode.Text = ""
        TxtArtitle.Text = "" : TxtArname.Text = "" : TxtAraddr1.Text = "" : TxtAraddr2.Text = "" : TxtAremail.Text = "" : TxtArtel.Text = "" : TxtArfax.Text = "" : TxtArbranchcode.Text = "" : TxtArtaxid.Text = ""
        mShowall = "N" : TxtTotalall.Value = 0.0
        ' SetTemp runs before focus moves, so the item area is reset before the user starts typing
        ' a new document number.
        Call SetTemp()
        TxtDocno.Focus()
    End Sub
End Class
