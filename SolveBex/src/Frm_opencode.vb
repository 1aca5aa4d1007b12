Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Design

''' <summary>
''' Maintains the Opencode table, a list of codes with a description, through one Windows form that
''' can add, edit, delete, look up, print and design a report over its rows. On load it applies
''' language files, reads the current user's Permission row for this form, sizes itself for the ORG
''' or FHD layout and enters Add mode. The current mode is held only in the form caption: ClearText
''' sets Add, a successful lookup in ShowOpencode sets Edit, and SaveData reads it back through
''' ChkMode to choose AddData or EditData. Each database method builds a new OleDb, SqlClient or
''' MySql connection in the shared myConn according to myDatabasetype 0, 1 or 2, opens it from
''' myStrConn and closes it before returning. In the FHD layout a search grid is bound to the table
''' and kept in step after successful inserts, updates and deletes.
''' </summary>
Public Class Frm_opencode
    ''' <summary>
    ''' Permission flags start as "Y", so every action stays allowed unless CheckPermission finds a
    ''' Permission row for this user and form. Each action method tests its own flag against "N" on
    ''' entry, so the checks still apply when the action comes from a function key rather than a
    ''' disabled toolbar button.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Base caption captured after the language file has been applied; SetMode builds the Add or
    ''' Edit caption from this value, so the mode text never piles up on itself.
    ''' </summary>
    Dim mFormtext As String = ""

    ''' <summary>
    ''' Default message texts; SetLanguage replaces each one from an MSG line in the language file,
    ''' and mErrorMsg is placed in front of the exception message in every error box.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order matters: the language file is applied before the caption is captured, so mFormtext
    ''' holds the translated title. Permissions are read before any data is shown, and ClearText
    ''' runs last so the form opens in Add mode with the cursor in the code box.
    ''' </summary>
    Private Sub Frm_opencode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Captured here because an FRM line in the language file may already have changed Me.Text.
        mFormtext = Me.Text
        CheckPermission()
        Formsizemode()
        ClearText()
    End Sub
    Private Sub Formsizemode()
        ' ORG keeps the smaller standard layout and hides the FHD tab, so the grid helpers below
        ' return early in this mode.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        ' FHD enlarges the form, shows the second tab, applies its own language file with the grid
        ' captions, and binds an empty table so the search grid has its columns before the first
        ' search.
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    ''' <summary>
    ''' Reads StartupPath\Language\&lt;form name&gt;.ns one line at a time; each line is comma
    ''' separated and its first field is a tag that picks the helper which applies it. Without the
    ''' file, the designer texts and the default messages above stay in place.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mLanguageFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mLanguageFile) Then
        Else
            Using MyFile As StreamReader = File.OpenText(mLanguageFile)
                Dim MyString As String
                Dim MyMainString() As String
                Dim MyLine As String
                MyString = MyFile.ReadLine
                While Not MyString Is Nothing
                    ' Field 0 is the tag; for MSG lines field 1 is the message key and the whole
                    ' split array goes to ShowLangMSG.
                    MyMainString = Split(MyString, ",")
                    MyLine = Trim(MyMainString(0))
                    ' All plain-text control tags share one helper, which gets TabControl so it
                    ' can also reach controls placed on the standard tab pages.
                    If MyLine = "LAB" Or MyLine = "BTN" Or MyLine = "CHB" Or MyLine = "TOT" Or MyLine = "GRB" Or MyLine = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, MyMainString)
                    End If
                    If MyLine = "RBT" Then
                        ShowLangRadio(Me, TabControl, MyMainString)
                    End If
                    If MyLine = "CMB" Then
                        ShowLangCombo(Me, TabControl, MyMainString)
                    End If
                    If MyLine = "FRM" Then
                        ShowLangForm(Me, MyMainString)
                    End If
                    If MyLine = "TST" Or MyLine = "TSP" Then
                        ShowLangToolStrip(Me, MyMainString)
                    End If

                    ' Example: a line whose first field is MSG and second field is DUP replaces
                    ' mDupMsg, the text shown when AddData finds the code already present; keys
                    ' other than these seven are ignored.
                    If MyLine = "MSG" Then
                        If MyMainString(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                        If MyMainString(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(MyMainString(1), MyMainString)
                        End If
                    End If
                    ' Reading stops at the end of the file or at the first blank line, so any
                    ' lines after a blank line are never applied.
                    MyString = MyFile.ReadLine
                    If Trim(MyString).Length = 0 Then
                        Exit While
                    End If
                End While
                MyFile.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Works like SetLanguage but reads &lt;form name&gt;FHD.ns, aims the control helpers at
    ''' TabControlFHD and also handles GRD lines for the search grid captions. It has no MSG branch,
    ''' so the message texts come only from the main language file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mRow As Integer = 0
        Dim mString As String = ""
        Dim mLanguageFileFHD As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(mLanguageFileFHD) Then
        Else

            Using MyFile As StreamReader = File.OpenText(mLanguageFileFHD)
                Dim MyString As String
                Dim MyMainString() As String
                Dim MyLine As String
                MyString = MyFile.ReadLine
                While Not MyString Is Nothing
                    MyMainString = Split(MyString, ",")
                    MyLine = Trim(MyMainString(0))
                    If MyLine = "LAB" Or MyLine = "BTN" Or MyLine = "CHB" Or MyLine = "TOT" Or MyLine = "GRB" Or MyLine = "TAB" Then
                        ShowLangText(Me, TabControlFHD, ToolTip, MyMainString)
                    End If
                    If MyLine = "RBT" Then
                        ShowLangRadio(Me, TabControlFHD, MyMainString)
                    End If
                    If MyLine = "CMB" Then
                        ShowLangCombo(Me, TabControlFHD, MyMainString)
                    End If
                    If MyLine = "FRM" Then
                        ShowLangForm(Me, MyMainString)
                    End If
                    If MyLine = "TST" Or MyLine = "TSP" Then
                        ShowLangToolStrip(Me, MyMainString)
                    End If
                    If MyLine = "GRD" Then
                        ShowLangGrid(Me, GridViewSeekOpencode, MyMainString)
                    End If

                    MyString = MyFile.ReadLine
                    If Trim(MyString).Length = 0 Then
                        Exit While
                    End If
                End While
                MyFile.Close()
            End Using
        End If
    End Sub

    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Opens a connection and reads the Permission row for myUserCode and this form's name. Only
    ''' the first row is used; if none is found, all flags stay "Y" and every toolbar button stays
    ''' enabled.
    ''' </summary>
    Private Sub CheckPermission()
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
        Dim mStr As String = ""
        Dim mFormName As String = Me.Name

        Try
            With myConn
                ' A connection string cannot be changed on an open ADO.NET connection, so an open
                ' connection is closed before the string is assigned; the same guard appears in
                ' every database method here.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Permission Where Usercode=" & ParamMark("Usercode") & " "
            mStr = mStr & "And Formname=" & ParamMark("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Usercode"), myUserCode)
                .Parameters.AddWithValue(ParamMark("Formname"), mFormName)
                mySqldr = .ExecuteReader()
            End With
            ' Read moves to the first row, and HasRows tells whether the query returned anything
            ' before Item is read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are made upper case, so a stored "n" denies the action just as "N" does.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both add and edit are denied, because SaveData can
                ' route to either one depending on the mode.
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
                ' The close is queued with BeginInvoke so it runs after Load has finished, instead
                ' of closing the form while it is still being loaded.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Enter and Down move focus forward with a simulated Tab and Up moves
    ''' back with Shift+Tab, F2 to F6 and F9 mirror the toolbar, and Ctrl+L opens the language
    ''' editor with this form's name passed in myFormParameterStrA, unless myVersion is "SS".
    ''' </summary>
    Private Sub Frm_opencode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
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
            ' SwitchMode changes the caption, and because SaveData reads the mode from the
            ' caption, this decides whether the next F2 inserts or updates.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myFrm_language As Frm_language = New Frm_language
                If myFormSize = "ORG" Then
                    myFrm_language.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myFrm_language.StartPosition = FormStartPosition.CenterScreen
                End If
                myFrm_language.ShowDialog()
                myFrm_language.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled so controls do not process it again after KeyDown has
    ''' already moved focus.
    ''' </summary>
    Private Sub Frm_opencode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets to Add mode: the caption is rebuilt from mFormtext, both fields are emptied and focus
    ''' returns to the code box for the next entry.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtOpencode.Text = ""
        TxtOpendes.Text = ""
        TxtOpencode.Focus()
    End Sub
    ''' <summary>
    ''' Fills the FHD grid from a query filtered on a fixed literal code, so normally no rows come
    ''' back but the table's columns do. AdditemFHD and EdititemFHD depend on the Opencode and
    ''' Opendes columns existing in the grid.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * from Opencode Where Opencode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            Dim mDs As New DataSet
            myAdapter.Fill(mDs, "Opencode")
            GridControlSeekOpencode.DataSource = mDs.Tables("Opencode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closing an ADO.NET connection that is already closed does nothing, so the extra
            ' Close in Finally does no harm on the success path.
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Routes by the mode in the caption: "A" from ChkMode goes to AddData and any other value goes
    ''' to EditData; each of those then checks its own permission flag.
    ''' </summary>
    Private Sub SaveData()

        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
    ''' <summary>
    ''' Checks that the code is not blank (spaces alone count as blank) and asks for confirmation,
    ''' then inside one transaction looks for an existing row with the same code and inserts only if
    ''' none is found.
    ''' </summary>
    Private Sub AddData()

        Dim mStr As String

        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtOpencode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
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

        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The duplicate check and the insert share this ReadCommitted transaction on one
            ' connection; myTr is a shared field so that the Catch block can roll it back.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStr = "Select * From  Opencode Where Opencode=" & ParamMark("Opencode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The code is trimmed only for the blank test and is stored exactly as typed, so "
                ' A1" is saved with its leading space.
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' On a duplicate the connection is closed without Commit, which ends the open
                ' transaction without saving anything.
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the same command and connection run the insert,
            ' since a connection here serves one open reader at a time.
            mySqldr.Close()
            mStr = "Insert Into Opencode (Opencode,Opendes) "
            mStr = mStr & "Values (" & ParamMark("Opencode") & ","
            mStr = mStr & ParamMark("Opendes") & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                .Parameters.AddWithValue(ParamMark("Opendes"), TxtOpendes.Text)
                .ExecuteNonQuery()
            End With
            ' The grid row is added before Commit, while the insert is still inside the
            ' transaction.
            AdditemFHD()
            myTr.Commit()
            myConn.Close()
            ' myClearText is a shared setting; when it is not "Y" the entered values stay on
            ' screen and the caption stays in Add mode, so pressing F2 again would hit the
            ' duplicate check.
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failure while rolling back is swallowed so that only the original error message is
            ' shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()

        End Try
    End Sub
    ''' <summary>
    ''' Same flow as AddData, except that the code must already exist and only Opendes is updated;
    ''' the code itself is the key and cannot be changed here.
    ''' </summary>
    Private Sub EditData()

        Dim mStr As String

        If mCanedit = "N" Then
            Exit Sub
        End If
        If Trim(TxtOpencode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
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

        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStr = "Select * From  Opencode Where Opencode=" & ParamMark("Opencode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' Example: a code was loaded in Edit mode and its row was deleted elsewhere; the
                ' update finds no row, the caption goes back to Add, and the next F2 inserts it as
                ' a new record.
                Me.Text = SetMode(mFormtext, "Add")
                Exit Sub
            End If
            mySqldr.Close()

            mStr = "Update Opencode Set "
            mStr = mStr & "Opendes=" & ParamMark("Opendes") & " "
            mStr = mStr & "Where Opencode=" & ParamMark("Opencode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Added in the same order as the markers in the UPDATE text, Opendes first and
                ' then Opencode, so the positional OleDb binding lines up.
                .Parameters.AddWithValue(ParamMark("Opendes"), TxtOpendes.Text)
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                .ExecuteNonQuery()
            End With
            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Only in FHD: appends a grid row with the saved values. The second AddNewRow moves focus off
    ''' the filled row so it is posted, and the blank row that call creates is removed straight
    ''' after.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        GridViewSeekOpencode.AddNewRow()
        GridViewSeekOpencode.SetFocusedRowCellValue(GridViewSeekOpencode.Columns("Opencode"), TxtOpencode.Text)
        GridViewSeekOpencode.SetFocusedRowCellValue(GridViewSeekOpencode.Columns("Opendes"), TxtOpendes.Text)
        GridViewSeekOpencode.AddNewRow()
        GridViewSeekOpencode.DeleteRow(GridViewSeekOpencode.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' Updates Opendes in every grid row whose code equals the text box. When the grid is empty,
    ''' for example before any search, the edited row is added instead so it still shows up.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For mRow As Integer = 0 To GridViewSeekOpencode.RowCount - 1
            If GridViewSeekOpencode.GetRowCellValue(mRow, GridViewSeekOpencode.Columns("Opencode")) = TxtOpencode.Text Then
                GridViewSeekOpencode.SetRowCellValue(mRow, GridViewSeekOpencode.Columns("Opendes"), TxtOpendes.Text)
            End If
        Next
        If GridViewSeekOpencode.RowCount = 0 Then
            GridViewSeekOpencode.AddNewRow()
            GridViewSeekOpencode.SetFocusedRowCellValue(GridViewSeekOpencode.Columns("Opencode"), TxtOpencode.Text)
            GridViewSeekOpencode.SetFocusedRowCellValue(GridViewSeekOpencode.Columns("Opendes"), TxtOpendes.Text)
            GridViewSeekOpencode.AddNewRow()
            GridViewSeekOpencode.DeleteRow(GridViewSeekOpencode.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes the first grid row whose code matches and stops there, since AddData keeps a code
    ''' from being inserted twice.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For mRow As Integer = 0 To GridViewSeekOpencode.RowCount - 1
            If GridViewSeekOpencode.GetRowCellValue(mRow, GridViewSeekOpencode.Columns("Opencode")) = TxtOpencode.Text Then
                GridViewSeekOpencode.DeleteRow(mRow)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Same checks and transaction pattern as EditData, ending with a DELETE; after a successful
    ''' delete the form is always cleared, whatever myClearText holds.
    ''' </summary>
    Private Sub DeleteData()

        Dim mStr As String


        If mCandelete = "N" Then
            Exit Sub
        End If
        If Trim(TxtOpencode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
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

        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStr = "Select * From  Opencode Where Opencode=" & ParamMark("Opencode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' When the code is not found the fields and the mode are left as they are.
                Exit Sub
            End If
            mySqldr.Close()

            mStr = "Delete From Opencode "
            mStr = mStr & "Where Opencode=" & ParamMark("Opencode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Opencode"), TxtOpencode.Text)
                .ExecuteNonQuery()
            End With
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looking up the code on leaving the box turns a typed existing code into Edit mode with its
    ''' description loaded; an unknown code leaves the fields and the mode unchanged.
    ''' </summary>
    Private Sub TxtOpencode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOpencode.Leave
        If TxtOpencode.Text.Length > 0 Then
            ShowOpencode(TxtOpencode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens the search dialog as a modal child, then reads the chosen code back from the shared
    ''' myFormParameterStrA; a blank value loads nothing.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myFrm_seekopencode As Frm_seekopencode = New Frm_seekopencode

        If myFormSize = "ORG" Then
            myFrm_seekopencode.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myFrm_seekopencode.StartPosition = FormStartPosition.CenterScreen
        End If
        myFrm_seekopencode.ShowDialog(Me)
        myFrm_seekopencode.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowOpencode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Exact-match lookup without a transaction; on a hit it switches the caption to Edit and fills
    ''' both boxes from the row, otherwise it changes nothing on screen.
    ''' </summary>
    Private Sub ShowOpencode(ByVal SeekCode As String)
        Dim mStr As String
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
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
        mStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Opencode Where Opencode=" & ParamMark("Opencode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(ParamMark("Opencode"), SeekCode)
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtOpencode.Text = mySqldr.Item("Opencode")
                TxtOpendes.Text = mySqldr.Item("Opendes")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" previews the report and any other value opens the designer, each behind its own
    ''' permission flag. The whole table is loaded in code order into Rep_opencode.mrt under
    ''' myReportPath; an empty table stops the preview, but the designer still opens so the layout
    ''' can be edited without data.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mStr As String

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim report As StiReport = New StiReport()
        Dim myDataset As DataSet
        Dim mReportSelection As String
        mReportSelection = myReportPath & "\Rep_opencode.mrt"
        mStr = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Opencode Order By Opencode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Opencode")
            If mChkprintdata = "P" Then
                If myDataset.Tables("Opencode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            report.ScriptLanguage = StiReportLanguageType.VB
            report.Load(mReportSelection)
            ' Company and user names are assigned through the report's indexer only after Compile
            ' has run.
            report.Compile()
            report("Companyname") = myCompanyName
            report("Printname") = myUserName
            ' The dataset is registered with its table named Opencode, the name given to Fill
            ' above.
            report.RegData(myDataset)
            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekOpencode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekOpencode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Searches code and description for a substring of the search text, so "AB" becomes "%AB%" and
    ''' matches "XABY". An empty search box gives "%%", which matches every row whose code or
    ''' description is not null.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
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
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Opencode Where Opencode Like " & ParamMark("Seek1") & " or " & _
            "Opendes Like " & ParamMark("Seek2")
            mStr = mStr & " Order by Opencode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            ' The same value is added twice because OleDb fills the two "?" markers by position,
            ' one parameter for each marker.
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamMark("Seek1"), "%" & TxtSeekOpencode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamMark("Seek2"), "%" & TxtSeekOpencode.Text & "%")
            Dim mDs As New DataSet
            myAdapter.Fill(mDs, "Opencode")
            GridControlSeekOpencode.DataSource = mDs.Tables("Opencode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the focused row's code into the edit fields through ShowOpencode, which also switches
    ''' the form to Edit mode; the RowCount check skips clicks on an empty grid.
    ''' </summary>
    Private Sub GridViewSeekOpencode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekOpencode.Click
        If GridViewSeekOpencode.RowCount > 0 Then
            Call ShowOpencode(GridViewSeekOpencode.GetFocusedRowCellValue("Opencode"))
        End If
    End Sub

    ''' <summary>
    ''' Clears only the search box; the grid and the edit fields keep their contents.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekOpencode.Text = ""
    End Sub
End Class
