' Sets up the promotion-reduce form when it loads and supplies the helpers that its other event
' code calls. Load runs in a fixed order: language captions, the permission lookup, the layout for
' the screen size, then a reset to Add mode. The language pass comes first because the permission
' lookup's error message (mErrorMsg) and the base title kept in mFormtext both come from it. The
' database work goes through the shared myConn, myCmd and myAdapter objects, which are rebuilt for
' OleDb, SQL Server or MySQL according to myDatabasetype. Key handling maps function keys to save,
' delete, clear, print, design and close.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.IO

Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Base
Imports System.Management


Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    Private Sub Frm_promotionreduce_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ' The title is captured after the language file may have replaced it, so SetMode in
        ' ClearText appends the mode to the translated title.
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    Private Sub Formsizemode()
        ' Neither branch runs for any other myFormSize value, so the designer layout stays. Both
        ' sizes keep the grid 980 wide. FHD makes the grid 270 taller (578 - 308), and the add and
        ' delete buttons move down by the same 270 (757 - 487) to stay just below it.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            Me.GridControl.Size = New Size(980, 308)
            Me.BtnAditem.Location = New Point(8, 487)
            Me.BtnDeleteitem.Location = New Point(41, 487)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            Call SetLanguageFHD()
            Call SetTempSeek()
            Me.GridControl.Size = New Size(980, 578)
            Me.BtnAditem.Location = New Point(8, 757)
            Me.BtnDeleteitem.Location = New Point(41, 757)
        End If
    End Sub
    Private Sub SetLanguage()
        ' Reads the language file Language\<form name>.ns from the startup folder. If the file is
        ' missing, nothing is cleared and the designer texts and combo items remain.
        Dim FileToRead As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim sr As StreamReader
        If System.IO.File.Exists(FileToRead) = False Then
            Exit Sub
        End If
        sr = File.OpenText(FileToRead)
        Try
            ' The combo and grid-editor lists are emptied only once the file exists, so its CMB
            ' and GRDRPC/GRDRPR lines can refill them. ClearText later sets SelectedIndex 0, which
            ' needs at least one item in each combo.
            ComboProtype.Items.Clear()
            ComboProformember.Items.Clear()
            ComboPromotionexp.Items.Clear()
            RpProcalc.Items.Clear()
            RpProreduceby.Items.Clear()
            Dim stringLine As String = sr.ReadLine()
            Do Until stringLine Is Nothing
                Dim myLine As String = stringLine
                ' Each line is comma-separated with a tag in the first field that picks the
                ' handler. For example, a line starting MSG,ERR sets mErrorMsg. MSG lines need a
                ' second field, or Texts(1) is out of range.
                Dim Texts() As String = Split(myLine, ",")
                Dim Objname As String = Trim(Texts(0))
                If Objname = "LAB" Or Objname = "BTN" Or Objname = "CHB" Or Objname = "TOT" Or Objname = "GRB" Or Objname = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, Texts)
                End If
                If Objname = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, Texts)
                End If
                If Objname = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, Texts)
                End If
                If Objname = "FRM" Then
                    Call ShowLangForm(Me, Texts)
                End If
                If Objname = "TST" Or Objname = "TSP" Then
                    Call ShowLangToolStrip(Me, Texts)
                End If
                If Objname = "GRD" Then
                    Call ShowLangGrid(Me, GridView, Texts)
                End If
                If Objname = "GRDRPC" Then
                    Call ShowLangRpComboEdit(Me, Me.RpProcalc, Texts)
                End If
                If Objname = "GRDRPR" Then
                    Call ShowLangRpComboEdit(Me, Me.RpProreduceby, Texts)
                End If
                If Objname = "MSG" Then
                    If Texts(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                    If Texts(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(Texts(1), Texts)
                    End If
                End If
                stringLine = sr.ReadLine()
                ' Reading stops at the first blank line as well as at the end of the file. At the
                ' end ReadLine returns Nothing, and Trim of Nothing gives an empty string, so the
                ' loop exits here either way.
                If Trim(stringLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        Finally
            If Not sr Is Nothing Then CType(sr, IDisposable).Dispose()
        End Try
    End Sub
    Private Sub SetLanguageFHD()
        Dim FileToRead As String
        Dim Te As Integer = 0
        Dim Spa As String = ""
        ' Same line format as SetLanguage, but from the FHD file. Controls are looked up in
        ' TabControlFHD, and GRD lines go to the seek grid instead of the main grid. MSG lines and
        ' the combo reset are not handled here, so those texts always come from the main file.
        FileToRead = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        Dim sr As StreamReader
        If System.IO.File.Exists(FileToRead) = False Then
            Exit Sub
        End If
        sr = File.OpenText(FileToRead)
        Try
            Dim stringLine As String = sr.ReadLine()
            Do Until stringLine Is Nothing
                Dim myLine As String = stringLine
                Dim Texts() As String = Split(myLine, ",")
                Dim Objname As String = Trim(Texts(0))
                If Objname = "LAB" Or Objname = "BTN" Or Objname = "CHB" Or Objname = "TOT" Or Objname = "GRB" Or Objname = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, Texts)
                End If
                If Objname = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, Texts)
                End If
                If Objname = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, Texts)
                End If
                If Objname = "FRM" Then
                    Call ShowLangForm(Me, Texts)
                End If
                If Objname = "TST" Or Objname = "TSP" Then
                    Call ShowLangToolStrip(Me, Texts)
                End If
                If Objname = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekpromotioncode, Texts)
                End If
                stringLine = sr.ReadLine()
                If Trim(stringLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        Finally
            If Not sr Is Nothing Then CType(sr, IDisposable).Dispose()
        End Try
    End Sub
    Private Sub CleckPermission()
        ' Builds a fresh connection and command for the configured engine: 0 is OleDb, 1 is SQL
        ' Server and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select
        Dim mSqlStr As String = ""
        Dim myForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position with "?" markers. The parameters are therefore
            ' added in the same order as they appear in the SQL: user code first, then form name.
            ' The other engines bind them by name.
            Dim mUserParam As String = If(myDatabasetype = 0, "?", "@Usercode")
            Dim mFormParam As String = If(myDatabasetype = 0, "?", "@Formname")
            mSqlStr = "Select * From Permission Where Usercode=" + mUserParam + " "
            mSqlStr = mSqlStr + "And Formname=" + mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = myForm
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, none of the m-can flags or toolbar
            ' states is changed here.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both add and edit are denied. Flags compare as upper
                ' case, so "n" also counts as denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is posted through BeginInvoke, so it runs after the Load handler
                ' returns rather than while the form is still loading.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg holds whatever the language file's MSG,ERR line gave. It is empty if that
            ' line or the file is absent.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub Frm_promotionreduce_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 through F9 are shortcuts for the toolbar actions. PrintData gets "P" for print
            ' and "D" for design.
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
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
                Dim myfrm As New Frm_language
                If myFormSize = "ORG" Then
                    myfrm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myfrm.StartPosition = FormStartPosition.CenterScreen
                End If
                myfrm.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                myfrm.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_promotionreduce_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character so that, after KeyDown has turned it into a Tab, it does
        ' not also reach the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        ' mChkLoop stays False for the whole reset and is set back to True only at the end.
        mChkLoop = False
        ' Puts the title back into Add mode and resets mChkrundoc before the fields are emptied.
        ' Both dates are set to the current moment, including the time of day.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtPromotioncode.Text = ""
        TxtPromotiondes.Text = ""
        ComboPromotionexp.SelectedIndex = 0
        ComboProformember.SelectedIndex = 0
        TxtProbeginday.DateTime = Date.Now
        TxtProendday.DateTime = Date.Now
        TxtProcondition1.Text = ""
        TxtProcondition2.Text = ""
        TxtProcondition3.Text = ""
        ComboProtype.SelectedIndex = 0
        TxtComments.Text = ""
        Call SetTempByType() '                  สำหรับ  by type
        TxtPromotioncode.Focus()
        mChkLoop = True
    End Sub
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mSql As String = ""
        Dim mRs As DataSet
        Dim I As Integer
        ' Queries Proreduce for the code 'BLANK' to get the table's column layout for the grid.
        ' Any rows actually stored under that code would also be loaded.
        mSql = "Select * From Proreduce Where Promotioncode = 'BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Picks the data adapter type that matches the connection created above, using the
            ' same 0/1/2 engine mapping.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            mRs = New DataSet
            myAdapter.Fill(mRs, "Proreduce")
            GridControl.DataSource = mRs.Tables("Proreduce")
            ' Adds 15 empty detail lines. Codes and descriptions are blank, both calculation
            ' selectors are "1" and both amounts are 0.0. Each value is written to the row that
            ' AddNewRow has just focused.
            For I = 1 To 15
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Procalc"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Provalue"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Proreduceby"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Proreduce"), 0.0)
            Next
            ' Focus goes back to the first line so that entry starts at the top of the grid.
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The connection is closed here even when the load fails, after the warning has been
            ' shown.
            myConn.Close()
        End Try
    End Sub
End Class
