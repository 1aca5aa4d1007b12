' Prepares a data-entry form: it applies translated captions from language files, reads the
' current user's rights for this form from the Permission table, arranges controls for one of two
' screen layouts, maps function keys to form actions, and resets the entry fields. Load runs these
' steps in a fixed order through form-level and shared variables such as myConn, myCmd, mySqldr,
' myFormSize and the message strings. Translation comes first, so the window title and the error
' prefix are already translated when later steps use them. Layout comes before ClearText, which
' resets the fields for adding a new entry.
Imports System.IO
Imports System.IO.Directory
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_arcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' The title is saved here, after SetLanguage has replaced it, so that ClearText's SetMode
        ' builds the mode caption from the translated title and not from the designer text.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' Only the values "ORG" and "FHD" change anything; any other myFormSize leaves the designer
    ''' layout as it is. Both layouts keep the grid 974 px wide. In FHD the grid is 269 px taller
    ''' (554 against 285), and most controls below it move down by the same 269 px and 4 px left, so
    ''' they stay just under the grid (LbBeginday goes from 20,423 to 16,692).
    ''' </summary>
    Private Sub Formsizemode()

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
            LbTotalamount.Location = New System.Drawing.Point(569, 449)
            TxtCreditmoney.Location = New System.Drawing.Point(643, 446)
            LbTotalreducepercent.Location = New System.Drawing.Point(760, 449)
            TxtTotalcreditmoney.Location = New System.Drawing.Point(857, 446)
        End If
        ' Only the FHD layout shows the second tab and loads its captions and grid, so
        ' SetLanguageFHD and SetTempSeek run only here.
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(974, 554)
            RectangleShape1.Location = New System.Drawing.Point(6, 674)
            LbBeginday.Location = New System.Drawing.Point(16, 692)
            TxtBeginday.Location = New System.Drawing.Point(107, 689)
            LbEndday.Location = New System.Drawing.Point(16, 718)
            TxtEndday.Location = New System.Drawing.Point(107, 715)
            LbCondition.Location = New System.Drawing.Point(16, 744)
            ComboShow.Location = New System.Drawing.Point(107, 741)
            BtnRefresh.Location = New System.Drawing.Point(306, 688)
            LbTotalamount.Location = New System.Drawing.Point(565, 718)
            TxtCreditmoney.Location = New System.Drawing.Point(639, 715)
            LbTotalreducepercent.Location = New System.Drawing.Point(756, 718)
            TxtTotalcreditmoney.Location = New System.Drawing.Point(853, 715)
            SetLanguageFHD()
            SetTempSeek()
        End If


    End Sub

    ''' <summary>
    ''' Works like SetLanguage but reads the form name plus "FHD.ns" and applies the captions to
    ''' TabControlFHD and GridViewSeekarcard instead of the main tab and grid. It has no MSG
    ''' handling, so the message strings always come from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim Fileini As String
        Dim myObjectname As String
        Dim linestr As String
        Dim strsplit() As String
        Dim pValue As String
        Dim objectcount As Integer = 0

        linestr = ""
        Fileini = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        ' A missing file is not an error: captions keep their current text.
        If Not File.Exists(Fileini) Then
        Else
            Using sr As StreamReader = File.OpenText(Fileini)
                linestr = sr.ReadLine
                Do Until linestr Is Nothing
                    ' Each line is comma-separated and its first field is a tag that chooses the
                    ' helper. Lines with unknown tags are skipped.
                    strsplit = Split(linestr, ",")
                    pValue = Trim(strsplit(0))
                    If pValue = "LAB" Or pValue = "BTN" Or pValue = "CHB" Or pValue = "TOT" Or pValue = "GRB" Or pValue = "TAB" Then
                        ShowLangText(Me, TabControlFHD, ToolTip, strsplit)
                    End If
                    If pValue = "RBT" Then
                        ShowLangRadio(Me, TabControlFHD, strsplit)
                    End If
                    If pValue = "CMB" Then
                        ShowLangCombo(Me, TabControlFHD, strsplit)
                    End If
                    If pValue = "FRM" Then
                        ShowLangForm(Me, strsplit)
                    End If
                    If pValue = "TST" Or pValue = "TSP" Then
                        ShowLangToolStrip(Me, strsplit)
                    End If
                    If pValue = "GRD" Then
                        ShowLangGrid(Me, GridViewSeekarcard, strsplit)
                    End If
                    linestr = sr.ReadLine
                    ' VB's Trim turns Nothing into an empty string, so this test ends the loop
                    ' both at end of file and at the first blank or whitespace-only line. Any
                    ' lines after a blank line are never read.
                    If Trim(linestr).Length = 0 Then
                        Exit Do
                    End If
                Loop
                sr.Close()
            End Using
        End If
    End Sub

    Private Sub SetLanguage()
        Dim Fileini As String
        Dim myObjectname As String
        Dim linestr As String
        Dim strsplit() As String
        Dim pValue As String
        Dim objectcount As Integer = 0

        ' The file is the form name plus ".ns" in the Language folder under the application's
        ' startup folder.
        Fileini = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(Fileini) Then
        Else
            ' The combo's items are cleared only when the file exists; without the file the
            ' designer items stay in place.
            ComboShow.Items.Clear()
            Using sr As StreamReader = File.OpenText(Fileini)
                linestr = sr.ReadLine
                Do Until linestr Is Nothing
                    strsplit = Split(linestr, ",")
                    pValue = Trim(strsplit(0))
                    If pValue = "LAB" Or pValue = "BTN" Or pValue = "CHB" Or pValue = "TOT" Or pValue = "GRB" Or pValue = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, strsplit)
                    End If
                    If pValue = "RBT" Then
                        ShowLangRadio(Me, TabControl, strsplit)
                    End If
                    If pValue = "CMB" Then
                        ShowLangCombo(Me, TabControl, strsplit)
                    End If
                    If pValue = "FRM" Then
                        ShowLangForm(Me, strsplit)
                    End If
                    If pValue = "TST" Or pValue = "TSP" Then
                        ShowLangToolStrip(Me, strsplit)
                    End If
                    If pValue = "GRD" Then
                        ShowLangGrid(Me, GridView, strsplit)
                    End If
                    ' For MSG lines the second field chooses which message variable gets the text
                    ' from ShowLangMSG. A code not listed here is ignored, and a variable with no
                    ' line keeps its previous value.
                    If pValue = "MSG" Then
                        If strsplit(1) = "ADD" Then mAddMsg = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "EDT" Then mEditMsg = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "DUP" Then mDupMsg = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "DUP2" Then mDupMsg2 = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strsplit(1), strsplit)
                        If strsplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(strsplit(1), strsplit)
                    End If

                    linestr = sr.ReadLine
                    If Trim(linestr).Length = 0 Then
                        Exit Do
                    End If
                Loop
                sr.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' myDatabasetype chooses the provider: 0 for OleDb, 1 for SqlClient, 2 for MySQL. Any other
    ''' value creates nothing, so the existing myConn and myCmd are reused.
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
        Dim str As String = ""
        Dim myobj As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional "?" placeholders, while the other two use named ones. For type
            ' 0 the text is "Select * From Permission Where Usercode=? And Formname=?", so the two
            ' parameters must be added in this order: Usercode first, then Formname.
            str = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            str &= "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = str
                .Connection = myConn
                ' The parameter is declared as Object, so its properties are late-bound and the
                ' same code works with the command of any provider.
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@Usercode"
                ' Adding "" turns a Nothing user code into an empty string, so a parameter value
                ' is always set.
                prm.Value = myUserCode & ""
                .Parameters.Add(prm)
                prm = .CreateParameter()
                prm.ParameterName = "@Formname"
                prm.Value = myobj
                .Parameters.Add(prm)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' Only the first matching row is used. If there is none, the rights variables and the
            ' toolbar buttons keep their previous state.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Each flag is compared with "N" after ToUpper, so "n" also denies, and any other
                ' value, including empty, leaves the button enabled. Save is disabled only when
                ' both adding and editing are denied.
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
                    ' BeginInvoke posts the close to the message queue, so the form closes after
                    ' Load has finished and not in the middle of it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            ' mErrorMsg is already translated here because Load runs SetLanguage before this
            ' method.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Enter and Down send Tab, and Up sends Shift+Tab, so the arrow keys move focus between fields
    ''' like a keyboard form. The function keys call the form's save, delete, clear and print
    ''' actions; "P" and "D" select PrintData's two modes.
    ''' </summary>
    Private Sub Frm_arcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim dlg As New Frm_language
                ' The ORG layout places the dialog at the stored screen position, while FHD
                ' centres it on the screen.
                If myFormSize = "ORG" Then
                    dlg.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    dlg.StartPosition = FormStartPosition.CenterScreen
                End If
                dlg.ShowDialog()
                dlg.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marking the Enter character as handled stops the focused control from also acting on the
    ''' Enter key that KeyDown has already turned into a Tab.
    ''' </summary>
    Private Sub Frm_arcard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form back into Add mode with empty contact fields. Both date fields are set to
    ''' myTransday, the listing filter goes back to its first entry with mShowall "Y", and the
    ''' totals are set to zero before SetTemp runs and focus returns to the code field.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtAremail.Text = ""
        TxtArtel.Text = ""
        TxtArfax.Text = ""
        mShowall = "Y"
        TxtBeginday.DateTime = myTransday
        TxtEndday.DateTime = myTransday
        ' Index 0 needs ComboShow to have at least one item; with an empty list this assignment
        ' throws ArgumentOutOfRangeException.
        ComboShow.SelectedIndex = 0
        TxtCreditmoney.Value = 0
        TxtTotalcreditmoney.Value = 0
        SetTemp()
        TxtArcode.Focus()
    End Sub


End Class
