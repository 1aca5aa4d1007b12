' Maintains the Colorcode table, a list of color codes and their descriptions, through a
' single-record editor with add, edit, delete, print and report-design actions. On load the form
' applies language files, reads the user's permission row and sizes itself to one of two layouts;
' the larger FHD layout adds a searchable grid that is kept in step with each save and delete. Add
' or Edit mode is carried in the form caption: ClearText sets Add, ShowColorcode sets Edit when a
' code is found, and SaveData reads it back to choose between AddData and EditData. Each database
' method builds a fresh shared myConn, plus myCmd where it needs one, for the configured database
' type, opens it with myStrConn and closes it when done. Each write runs its existence check and
' its change inside one transaction.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Public Class Frm_colorcode
    ''' <summary>
    ''' Permission flags, "Y" or "N". They start as "Y", so if the user has no Permission row for
    ''' this form, every action stays allowed; CheckPermission overwrites them with the stored
    ''' values.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Caption as it stands after the language settings are applied. SetMode builds the Add or Edit
    ''' caption from this base, so the mode text is never stacked onto a caption that already has a
    ''' mode.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts. SetLanguage replaces each one when the language file has a matching
    ''' MSG line; mErrorMsg is used as a prefix with the exception message appended.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_colorcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The language file is applied before the caption is captured into mFormtext, so the mode
        ' captions are built on the translated title.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Text
        ' Permissions must be read before the size mode and ClearText run, because the open flag
        ' decides whether the form stays open at all.
        Call CheckPermission()
        If mCanopen = "N" Then
            ' Close is queued to run after the Load handler returns, not called from inside it,
            ' and Exit Sub skips the rest of the setup for a form that is about to close.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If
        Call Formsizemode()
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Picks the layout from myFormSize. "ORG" gives the small size with the FHD tab hidden. "FHD"
    ''' gives the large size with the FHD tab shown, applies the FHD language file and loads the
    ''' empty seek grid. Any other value leaves the designed size and tab visibility unchanged.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns beside the executable, one comma-separated entry per
    ''' line, and routes each line by its first field. For example, a line starting with BTN goes to
    ''' ShowLangText, and a line starting with MSG,ADD replaces mAddMsg. If the file is missing, the
    ''' built-in texts stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mStr As String
        Dim mStr1 As String
        Dim mStr2() As String

        mStr = Application.StartupPath & "\Language\" & Name & ".ns"
        If Not System.IO.File.Exists(mStr) Then
            Exit Sub
        End If
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mStr)
            mStr1 = objReader.ReadLine()
            Do While mStr1 IsNot Nothing
                mStr2 = Split(mStr1, ",")
                ' Only the tag is trimmed. The whole split array is passed on, so each helper
                ' reads its own fields from it.
                mStr1 = Trim(mStr2(0))

                If mStr1 = "LAB" Or mStr1 = "BTN" Or mStr1 = "CHB" Or mStr1 = "TOT" Or mStr1 = "GRB" Or mStr1 = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStr2)
                End If

                If mStr1 = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mStr2)
                End If

                If mStr1 = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mStr2)
                End If

                If mStr1 = "FRM" Then
                    Call ShowLangForm(Me, mStr2)
                End If

                If mStr1 = "TST" Or mStr1 = "TSP" Then
                    Call ShowLangToolStrip(Me, mStr2)
                End If

                ' For MSG lines the second field chooses which message variable is replaced, and
                ' ShowLangMSG builds the text from the rest of the line.
                If mStr1 = "MSG" Then

                    If mStr2(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If

                    If mStr2(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mStr2(1), mStr2)
                    End If
                End If
                mStr1 = objReader.ReadLine()
                ' Trim of Nothing yields an empty string in Visual Basic, so the loop stops both
                ' at the end of the file and at the first blank line; lines after a blank line are
                ' never applied.
                If Trim(mStr1).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same format and routing as SetLanguage, but it reads the FHD-suffixed file and targets the
    ''' FHD tab. It also handles GRD lines for the seek grid's columns. It has no MSG handling, so
    ''' messages come only from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mStr As String
        Dim mStr1 As String
        Dim mStr2() As String
        Dim i As Integer = 0
        Dim senHeader As String = ""
        mStr = Application.StartupPath & "\Language\" & Name & "FHD.ns"
        If System.IO.File.Exists(mStr) Then
            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(mStr)
                mStr1 = objReader.ReadLine()
                Do While mStr1 IsNot Nothing
                    mStr2 = Split(mStr1, ",")
                    mStr1 = Trim(mStr2(0))
                    If mStr1 = "LAB" Or mStr1 = "BTN" Or mStr1 = "CHB" Or mStr1 = "TOT" Or mStr1 = "GRB" Or mStr1 = "TAB" Then
                        Call ShowLangText(Me, TabControlFHD, ToolTip, mStr2)
                    End If
                    If mStr1 = "RBT" Then
                        Call ShowLangRadio(Me, TabControlFHD, mStr2)
                    End If
                    If mStr1 = "CMB" Then
                        Call ShowLangCombo(Me, TabControlFHD, mStr2)
                    End If
                    If mStr1 = "FRM" Then
                        Call ShowLangForm(Me, mStr2)
                    End If
                    If mStr1 = "TST" Or mStr1 = "TSP" Then
                        Call ShowLangToolStrip(Me, mStr2)
                    End If

                    If mStr1 = "GRD" Then
                        Call ShowLangGrid(Me, GridViewSeekColorcode, mStr2)
                    End If

                    mStr1 = objReader.ReadLine()
                    If Trim(mStr1).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Loads this user's row for this form from Permission and copies the six flags, upper-cased,
    ''' into the fields. If no row matches, the "Y" defaults stay. Toolbar buttons for denied
    ''' actions are disabled here. The handlers also check the flags again, so the keyboard
    ''' shortcuts are blocked too.
    ''' </summary>
    Private Sub CheckPermission()
        ' Database type 0 uses OleDb, 1 uses SQL Server and 2 uses MySQL. The same switch is
        ' repeated in every method that touches the database.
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
        Dim mCmd As String = ""
        Dim mFormname As String = Name
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                ' The shared connection may still be open from another method, and a connection
                ' string cannot be changed on an open connection, so it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Check Permission
            mCmd = "Select * From Permission Where Usercode=@Usercode "
            mCmd = mCmd & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' HasRows is tested after Read. Only the first matching row is used, and the read with
            ' no row is not treated as an error.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Saving is disabled only when both adding and editing are denied, because the one
                ' Save button serves both modes.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            ' If the permission lookup fails, the message is shown and the flags keep their "Y"
            ' defaults, so the form opens with every action enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down send Tab and Up sends Shift+Tab to move focus between fields. The function
    ''' keys run the same actions as the toolbar: F2 save, F3 delete, F4 clear, F5 print preview, F6
    ''' report design, F9 close, F12 switch the caption mode.
    ''' </summary>
    Private Sub Frm_colorcode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                Call SaveData()
            End If
            If e.KeyCode = Keys.F3 Then
                Call DeleteData()
            End If
            If e.KeyCode = Keys.F4 Then
                Call ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                Call PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                Call PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Text = SwitchMode(Text)
            End If
            ' Ctrl+L opens the language editor for this form, passing the form name through
            ' myFormParameterStrA. It is not offered when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim f As New Frm_language
                    If myFormSize = "ORG" Then
                        f.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        f.StartPosition = FormStartPosition.CenterScreen
                    End If
                    f.ShowDialog()
                    f.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels the Enter character once KeyDown has turned Enter into a Tab, so no extra character
    ''' reaches the focused control.
    ''' </summary>
    Private Sub Frm_colorcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ' ====================================================== CLEARTEXT
    Private Sub ClearText()
        ' Puts the form in Add mode by rewriting the caption. SaveData later reads the mode back
        ' from the caption, so this line is what makes the next save an insert.
        Text = SetMode(mFormtext, "Add")
        TxtColorcode.Text = ""
        TxtColordes.Text = ""
        TxtColorcode.Focus()
    End Sub
    ''' <summary>
    ''' Runs a query with a key value meant to match no row. Fill then returns the Colorcode columns
    ''' with no rows, so the FHD grid has its columns bound before any search runs.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mCmd As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The literal is a lookup key, not a real color code, so any actual row stored under
            ' that key would appear in the grid.
            mCmd = "Select * from Colorcode Where Colorcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mCmd, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mCmd, myConn)
                    End With
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCmd, myConn)
                    End With
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Colorcode")
            GridControlSeekColorcode.DataSource = myDs.Tables("Colorcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Overloads Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ' =============================================== SAVEDATA
    Private Overloads Sub SaveData()
        ' Stops early only when both add and edit are denied. Otherwise AddData and EditData each
        ' check their own flag.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' The caption decides between insert and update. For example, after ShowColorcode loads
        ' "R01" the caption is in Edit mode and F2 updates "R01"; after ClearText it is in Add
        ' mode and F2 inserts.
        If ChkMode(Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

    ' =============================================== ADDDATA
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub

        ' A code made only of spaces counts as empty. The text saved later is the untrimmed box
        ' content.
        If Trim(TxtColorcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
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
        Dim mCmd As String = ""
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The duplicate check and the insert share one ReadCommitted transaction, so a failure
            ' in either step, or in the grid update, is rolled back by the Catch block.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mCmd = "Select * From  Colorcode Where Colorcode=@Colorcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' If a row with the same code already exists, no insert is made. The duplicate message
            ' is shown, and the transaction is never committed, so nothing changes.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                ' The reader must be closed before the same connection can run the insert.
                mySqldr.Close()
                mCmd = "Insert Into Colorcode (Colorcode,Colordes) "
                mCmd = mCmd & "Values (@Colorcode,"
                mCmd = mCmd & "@Colordes)"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                    .Parameters.AddWithValue("@Colordes", TxtColordes.Text)
                    .ExecuteNonQuery()
                End With
                ' The grid row is added before Commit, so an exception while updating the grid
                ' still rolls back the insert.
                Call AdditemFHD()
                myTr.Commit()
                myConn.Close()
                ' Whether the fields are cleared after a save depends on the shared myClearText
                ' setting. When they are kept, the caption stays in Add mode.
                If myClearText = "Y" Then ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' The rollback is wrapped in its own Try because the transaction may never have
                ' started, or may already be finished, when the exception was raised.
                myTr.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ' =============================================== EDITDATA

    Private Sub EditData()
        ' Updates the description of the code in the box. The code itself is the key and is never
        ' changed here.
        If mCanedit = "N" Then Exit Sub

        If Trim(TxtColorcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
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
        Dim mCmd As String = ""
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mCmd = "Select * From  Colorcode Where Colorcode=@Colorcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Editing a code that is not stored shows the not-found message and exits. The Finally
            ' block still runs on this path and sets the caption back to Add.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
                mCmd = "Update Colorcode Set "
                mCmd = mCmd & "Colordes=@Colordes "
                mCmd = mCmd & "Where Colorcode=@Colorcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Colordes", TxtColordes.Text)
                    .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                    .ExecuteNonQuery()
                End With
                Call EdititemFHD()
                myTr.Commit()
                myConn.Close()
                If myClearText = "Y" Then ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' After any edit attempt that reaches the Try, whether it succeeds, fails or finds
            ' nothing, the mode goes back to Add. If myClearText is not "Y" and F2 is pressed
            ' again, AddData runs, finds the code already exists and shows the duplicate message.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors a new record into the FHD seek grid; in ORG mode there is no visible grid, so it
    ''' returns at once.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        GridViewSeekColorcode.AddNewRow()
        GridViewSeekColorcode.SetFocusedRowCellValue(GridViewSeekColorcode.Columns("Colorcode"), TxtColorcode.Text)
        GridViewSeekColorcode.SetFocusedRowCellValue(GridViewSeekColorcode.Columns("Colordes"), TxtColordes.Text)
        ' The second AddNewRow moves off the first new row so that row is kept with its values.
        ' The blank row that call creates is then deleted, leaving exactly one added row.
        GridViewSeekColorcode.AddNewRow()
        GridViewSeekColorcode.DeleteRow(GridViewSeekColorcode.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        ' Every grid row holding the edited code gets the new description. If the grid has rows
        ' but none match, nothing is added to it.
        For i As Integer = 0 To GridViewSeekColorcode.RowCount - 1
            If GridViewSeekColorcode.GetRowCellValue(i, GridViewSeekColorcode.Columns("Colorcode")) = TxtColorcode.Text Then
                GridViewSeekColorcode.SetRowCellValue(i, GridViewSeekColorcode.Columns("Colordes"), TxtColordes.Text)
            End If
        Next
        ' An empty grid, for example before any search has run, gets the edited record appended,
        ' using the same add-then-discard sequence as AdditemFHD.
        If GridViewSeekColorcode.RowCount = 0 Then
            GridViewSeekColorcode.AddNewRow()
            GridViewSeekColorcode.SetFocusedRowCellValue(GridViewSeekColorcode.Columns("Colorcode"), TxtColorcode.Text)
            GridViewSeekColorcode.SetFocusedRowCellValue(GridViewSeekColorcode.Columns("Colordes"), TxtColordes.Text)
            GridViewSeekColorcode.AddNewRow()
            GridViewSeekColorcode.DeleteRow(GridViewSeekColorcode.FocusedRowHandle)
        End If

    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        ' Removes only the first grid row whose code matches and stops there, since the indexes
        ' after it shift once a row is deleted.
        For i As Integer = 0 To GridViewSeekColorcode.RowCount - 1
            If GridViewSeekColorcode.GetRowCellValue(i, GridViewSeekColorcode.Columns("Colorcode")) = TxtColorcode.Text Then
                GridViewSeekColorcode.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Works like EditData but deletes the row. Unlike the add and edit paths, it always clears the
    ''' fields afterwards, whatever myClearText is.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtColorcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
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
        Dim mCmd As String = ""
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mCmd = "Select * From  Colorcode Where Colorcode=@Colorcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
                mCmd = "Delete From Colorcode "
                mCmd = mCmd & "Where Colorcode=@Colorcode"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mCmd
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Colorcode", TxtColorcode.Text)
                    .ExecuteNonQuery()
                End With
                ' The grid row is removed before Commit, so a failure in the grid step also rolls
                ' back the delete.
                Call DeleteitemFHD()
                myTr.Commit()
                myConn.Close()
                ClearText()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaving the code box with any text looks the code up. A stored code switches the form to
    ''' Edit and loads its description; an unknown code leaves both boxes and the Add mode as they
    ''' were.
    ''' </summary>
    Private Sub TxtColorcode_Leave(sender As Object, e As EventArgs) Handles TxtColorcode.Leave
        If TxtColorcode.Text.Length > 0 Then
            Call ShowColorcode(TxtColorcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' The seek form is modal and returns its choice through myFormParameterStrA, which is read
    ''' only after the dialog has closed. A blank value means nothing was chosen, and the current
    ''' record is left alone.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim frmseek As New Frm_seekcolorcode
        If myFormSize = "ORG" Then
            frmseek.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frmseek.StartPosition = FormStartPosition.CenterScreen
        End If
        frmseek.ShowDialog(Me)
        frmseek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowColorcode(myFormParameterStrA)
        End If
    End Sub
    ' ============================================================= SHOWcolorcode
    Private Sub ShowColorcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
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
        Dim mCmd As String = ""
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmd = "Select * From Colorcode Where Colorcode=@Colorcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Colorcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                ' The code box takes the stored value, which may differ from the typed text
                ' wherever the database compares codes without regard to case.
                TxtColorcode.Text = mySqldr.Item("Colorcode")
                TxtColordes.Text = mySqldr.Item("Colordes")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ' ================================================================= PRINT
    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and needs print permission; any other value opens the report
    ''' designer and needs design permission. The report layout is loaded from Rep_colorcode.mrt in
    ''' myReportPath.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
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
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myReport As New Stimulsoft.Report.StiReport()
        Dim myRepPath As String
        Dim mCmd As String = ""
        myRepPath = myReportPath & "\Rep_colorcode.mrt"
        Try

            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmd = "Select * From Colorcode Order By Colorcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mCmd, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mCmd, myConn)
                    End With
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCmd, myConn)
                    End With
            End Select

            Dim mDs As New DataSet
            myAdapter.Fill(mDs, "Colorcode")
            If mChkprintdata = "P" Then
                ' Only preview is stopped when the table is empty. Design mode goes on with no
                ' rows, so a layout can still be edited.
                If mDs.Tables("Colorcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(myRepPath)
            ' The report is compiled before its variables are set, and the company name and
            ' printing user are then assigned on the compiled report before the data is
            ' registered.
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName
            myReport.RegData(mDs)

            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub


    Private Sub BtnSeekColorcode_Click(sender As Object, e As EventArgs) Handles BtnSeekColorcode.Click
        Call SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Fills the FHD grid with every color whose code or description contains the search text,
    ''' sorted by code. An empty search box becomes "%%", which matches every row whose code or
    ''' description is not null.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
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
        Dim mCmd As String = ""
        Dim mdr As OleDb.OleDbDataReader
        Dim mdrs As SqlClient.SqlDataReader
        Dim mdrm As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmd = "Select * From Colorcode Where Colorcode Like @Seek1 or Colordes Like @Seek2"
            mCmd = mCmd & " Order by Colorcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mCmd, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mCmd, myConn)
                    End With
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCmd, myConn)
                    End With
            End Select
            ' Both parameters get the same value, so binding them by position, as OleDb does,
            ' gives the same result as binding by name.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekColorcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekColorcode.Text & "%")
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Colorcode")
            GridControlSeekColorcode.DataSource = myDs.Tables("Colorcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the grid loads the focused row's code into the editor through ShowColorcode, which
    ''' also switches the form to Edit mode.
    ''' </summary>
    Private Sub GridViewSeekColorcode_Click(sender As Object, e As EventArgs) Handles GridViewSeekColorcode.Click
        If GridViewSeekColorcode.RowCount > 0 Then
            Call ShowColorcode(GridViewSeekColorcode.GetFocusedRowCellValue("Colorcode"))
        End If
    End Sub

    ''' <summary>
    ''' Clears only the search box. The grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(sender As Object, e As EventArgs) Handles BtnCleartext.Click
        TxtSeekColorcode.Text = ""
    End Sub
End Class
