' Maintains the Argroupcode table, whose rows pair a code with a description, through a
' single-record form: typing or picking a code loads it, and the toolbar or function keys save,
' delete, print or design a report. The window title carries the mode set by SetMode.
' ShowArgroupcode switches it to Edit when a code is found, ClearText resets it to Add, and
' SaveData reads it to choose between insert and update. Each database method builds a fresh
' connection for the provider picked by myDatabasetype and runs parameterised SQL through SqlParam
' and AddSqlParam, with each check and write sharing one transaction. In the FHD layout a seek
' grid is filled by searches and patched in place after each save or delete, and permission flags
' read at load gate saving, deleting, printing and design.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Public Class Frm_argroupcode
    ''' <summary>
    ''' Permission flags, one per action, filled from the Permission table by CleckPermission. Only
    ''' the value "N" denies, so the "Y" defaults stay in force when no row matches or the query
    ''' fails, and any other stored value also counts as allowed.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Title as it stands after SetLanguage, kept as the base that SetMode combines with "Add" or
    ''' "Edit"; ChkMode later reads the mode back from the resulting title.
    ''' </summary>
    Dim mFormtext As String = ""

    '/// System Text
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_argroupcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. The language file is applied before the title is captured, so a
        ' translated FRM caption becomes the base for the mode titles. Permissions are read before
        ' sizing and ClearText, and ClearText leaves the form in Add mode with the code box
        ' focused.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

    End Sub
    Private Sub Formsizemode()
        ' Only the values "ORG" and "FHD" change the layout. Any other value keeps the designer
        ' size and skips the FHD language file and the seek grid setup.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True

            SetLanguageFHD()
            ' Both FHD steps work on the seek grid, which is used only in this layout.
            SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        ' The file is Language\<form name>.ns under the program folder. If it is absent, the
        ' designer texts and the default messages are kept.
        Dim mText As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If IO.File.Exists(mText) = False Then
            Exit Sub
        End If
        Using objReader2 As IO.StreamReader = IO.File.OpenText(mText)
            Dim mLineText2 As String = objReader2.ReadLine
            Do Until mLineText2 Is Nothing
                ' Each line is comma-separated, with a control-type tag first. For example, a line
                ' beginning "MSG,DEL" replaces mDeleteMsg with what ShowLangMSG returns for that
                ' line. Tags not listed are ignored.
                Dim char2() As String = Split(mLineText2, ",")
                Select Case Trim(char2(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControl, ToolTip, char2)
                    Case "RBT"
                        ShowLangRadio(Me, TabControl, char2)
                    Case "CMB"
                        ShowLangCombo(Me, TabControl, char2)
                    Case "FRM"
                        ShowLangForm(Me, char2)
                    Case "TST", "TSP"
                        ShowLangToolStrip(Me, char2)
                    Case "MSG"
                        If char2(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(char2(1), char2)
                        End If
                        If char2(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(char2(1), char2)
                        End If
                End Select
                mLineText2 = objReader2.ReadLine
                ' Reading stops at the first blank line as well as at end of file, so entries
                ' after an empty line are never applied. Trim of Nothing gives an empty string, so
                ' the end-of-file case also exits here.
                If Trim(mLineText2).Length = 0 Then Exit Do
            Loop
            objReader2.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same reader as SetLanguage, for the FHD file Language\&lt;form name&gt;FHD.ns, applied to
    ''' TabControlFHD. It adds GRD lines, which go to ShowLangGrid with GridViewSeekargroupcode. It
    ''' has no MSG case, so message texts come only from the standard file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        '/// Set Language FHD
        Dim mText As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If IO.File.Exists(mText) = False Then
            Exit Sub
        End If
        Using objReader As IO.StreamReader = IO.File.OpenText(mText)
            Dim mLineText As String = objReader.ReadLine
            Do Until mLineText Is Nothing
                Dim [char]() As String = Split(mLineText, ",")
                Select Case Trim([char](0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControlFHD, ToolTip, [char])
                    Case "RBT"
                        ShowLangRadio(Me, TabControlFHD, [char])
                    Case "CMB"
                        ShowLangCombo(Me, TabControlFHD, [char])
                    Case "FRM"
                        ShowLangForm(Me, [char])
                    Case "TST", "TSP"
                        ShowLangToolStrip(Me, [char])
                    Case "GRD"
                        ShowLangGrid(Me, GridViewSeekargroupcode, [char])
                End Select
                mLineText = objReader.ReadLine
                If Trim(mLineText).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Looks up the row for the current user and this form's name, and reads only the first
    ''' returned row. A missing row leaves all flags at "Y".
    ''' </summary>
    Private Sub CleckPermission()
        ' Case 0 is OLE DB, 1 the SQL Server client and 2 MySQL. Any other value leaves the
        ' previous connection and command objects in use.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSqlCommand As String = ""
        Dim mFormname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' With OLE DB both markers are "?" and bind by position, so the Usercode value must be
            ' added before Formname, as it is below.
            mSqlCommand = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            mSqlCommand &= "And Formname=" & SqlParam("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlCommand
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam(myCmd, "Usercode", myUserCode)
                AddSqlParam(myCmd, "Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled while either adding or editing is allowed, because one button
                ' serves both; AddData and EditData each recheck their own flag.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is posted with BeginInvoke, so it runs after the Load handler returns
                ' rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' A failed lookup only warns. The flags keep their defaults and the four
            ' permission-controlled buttons stay enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_argroupcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move to the next control and Up to the previous one, by sending Tab or
        ' Shift+Tab. The function keys mirror the toolbar.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then 'SAVE
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then 'DELETE
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then 'CLEAR
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then 'PRINT
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then 'DESIGN PRINT
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then 'EXIT
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then 'CHANGE LANGUAGE
            ' F12 replaces the title with whatever SwitchMode returns for it.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then 'CREATE LANGUAGE
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim fLanguage As Frm_language
                fLanguage = New Frm_language
                If myFormSize = "ORG" Then
                    fLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    fLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                fLanguage.ShowDialog()
                fLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_argroupcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab. Marking the Enter character handled keeps
        ' it from reaching the focused control as input.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    '/// Tool Bar
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the form in Add mode and blanks both entry fields. The seek box and the grid are left
    ''' as they are.
    ''' </summary>
    Private Sub ClearText()
        Text = SetMode(mFormtext, "Add")
        TxtArgroupcode.Text = ""
        TxtArgroupdes.Text = ""
        TxtArgroupcode.Focus()
    End Sub
    ''' <summary>
    ''' Binds the seek grid to an Argroupcode query filtered on a fixed literal code, which gives
    ''' the grid the table's columns. Unless a row with that code exists, the grid starts empty;
    ''' later searches replace its data source.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSqlCommand As String = ""
        Dim mDs As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlCommand = "Select * from Argroupcode Where Argroupcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlCommand, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlCommand, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlCommand, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Argroupcode")
            GridControlSeekargroupcode.DataSource = mDs.Tables("Argroupcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' The mode comes from the title. ChkMode returning "A" means Add and leads to AddData;
    ''' anything else leads to EditData. The title is in Add mode after ClearText and in Edit mode
    ''' after ShowArgroupcode finds a code.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        ' A code made only of spaces counts as empty, yet a valid code is stored as typed,
        ' untrimmed.
        If Trim(TxtArgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSqlcommand As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The duplicate check and the insert share one read-committed transaction, so a
            ' failure in the insert or in the grid update rolls both back.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '//// Check Dup
            mSqlcommand = "Select * From  Argroupcode Where Argroupcode=" & SqlParam("Argroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An existing code stops the insert. Closing the connection here ends the transaction
            ' without a commit, and the second Close in Finally has no effect.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the insert runs on the same connection, since the
            ' connection carries one open reader at a time.
            mySqldr.Close()
            mSqlcommand = "Insert Into Argroupcode (Argroupcode,Argroupdes) "
            mSqlcommand &= "Values (" & SqlParam("Argroupcode") & ","
            mSqlcommand &= SqlParam("Argroupdes") & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                AddSqlParam(myCmd, "Argroupdes", TxtArgroupdes.Text)
                .ExecuteNonQuery()
            End With
            '//// Additem
            AdditemFHD()
            ' The grid row is added before Commit, inside the same Try, so an error from
            ' AdditemFHD also rolls back the insert.
            myTr.Commit()
            myConn.Close()
            ' myClearText decides whether a successful save empties the form. When it isn't "Y",
            ' the fields keep their values and the title stays in Add mode.
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback runs in its own Try, so an error from it doesn't replace the message
            ' already shown. That happens, for example, when the failure came before a transaction
            ' began.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtArgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSqlcommand As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The row is read first, so a code not in the table is reported instead of silently
            ' updating nothing.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSqlcommand = "Select * From  Argroupcode Where Argroupcode=" & SqlParam("Argroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            mSqlcommand = "Update Argroupcode Set "
            mSqlcommand &= "Argroupdes=" & SqlParam("Argroupdes") & " "
            mSqlcommand &= "Where Argroupcode=" & SqlParam("Argroupcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Parameters are added Argroupdes then Argroupcode to follow the placeholder order
                ' in the statement, which OLE DB's positional "?" markers depend on.
                AddSqlParam(myCmd, "Argroupdes", TxtArgroupdes.Text)
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                .ExecuteNonQuery()
            End With
            '//// Edititem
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
            ' Finally puts the title back to Add mode on every path through the Try, including
            ' not-found and errors. The next save is then treated as a new record unless a code is
            ' loaded again.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Appends the saved record to the seek grid without a requery. The second AddNewRow moves off
    ''' the filled new row so that row is ended and kept, and the blank row it opens is then
    ''' removed. The ORG layout has no grid to update.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekargroupcode.AddNewRow()
        GridViewSeekargroupcode.SetFocusedRowCellValue(GridViewSeekargroupcode.Columns("Argroupcode"), TxtArgroupcode.Text)
        GridViewSeekargroupcode.SetFocusedRowCellValue(GridViewSeekargroupcode.Columns("Argroupdes"), TxtArgroupdes.Text)
        GridViewSeekargroupcode.AddNewRow()
        GridViewSeekargroupcode.DeleteRow(GridViewSeekargroupcode.FocusedRowHandle)
    End Sub
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' Every row whose code equals the saved code gets the new description.
        For I As Integer = 0 To GridViewSeekargroupcode.RowCount - 1
            If GridViewSeekargroupcode.GetRowCellValue(I, GridViewSeekargroupcode.Columns("Argroupcode")) = TxtArgroupcode.Text Then
                GridViewSeekargroupcode.SetRowCellValue(I, GridViewSeekargroupcode.Columns("Argroupdes"), TxtArgroupdes.Text)
            End If
        Next
        ' An empty grid, such as before any search, receives the edited record as a new row, using
        ' the same add-then-remove sequence as AdditemFHD. A non-empty grid without the code is
        ' left unchanged.
        If GridViewSeekargroupcode.RowCount = 0 Then
            GridViewSeekargroupcode.AddNewRow()
            GridViewSeekargroupcode.SetFocusedRowCellValue(GridViewSeekargroupcode.Columns("Argroupcode"), TxtArgroupcode.Text)
            GridViewSeekargroupcode.SetFocusedRowCellValue(GridViewSeekargroupcode.Columns("Argroupdes"), TxtArgroupdes.Text)
            GridViewSeekargroupcode.AddNewRow()
            GridViewSeekargroupcode.DeleteRow(GridViewSeekargroupcode.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes only the first grid row whose code matches. The loop is left at once because
    ''' DeleteRow shifts the indexes of the later rows.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        For I As Integer = 0 To GridViewSeekargroupcode.RowCount - 1
            If GridViewSeekargroupcode.GetRowCellValue(I, GridViewSeekargroupcode.Columns("Argroupcode")) = TxtArgroupcode.Text Then
                GridViewSeekargroupcode.DeleteRow(I)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Follows the same check-then-write pattern as EditData: the code must exist, then it is
    ''' deleted and the grid row removed before the commit. Unlike saving, a successful delete
    ''' always clears the form.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtArgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End Select
        Dim mSqlcommand As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSqlcommand = "Select * From  Argroupcode Where Argroupcode=" & SqlParam("Argroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            mSqlcommand = "Delete From Argroupcode "
            mSqlcommand &= "Where Argroupcode=" & SqlParam("Argroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcommand
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", TxtArgroupcode.Text)
                .ExecuteNonQuery()
            End With
            '//// Deleteitem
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

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the code box with any text, even spaces, looks the code up. A hit loads the record
    ''' and switches the form to Edit mode.
    ''' </summary>
    Private Sub TxtArgroupcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArgroupcode.Leave
        If TxtArgroupcode.Text.Length > 0 Then
            ShowArgroupcode(TxtArgroupcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' After the search dialog closes, a non-blank myFormParameterStrA is taken as the chosen code
    ''' and loaded.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim fSearch As New Frm_seekargroupcode
        If myFormSize = "ORG" Then
            fSearch.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            fSearch.StartPosition = FormStartPosition.CenterScreen
        End If
        fSearch.ShowDialog(Me)
        fSearch.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArgroupcode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Loads one record by code, reading only the first row. On a hit the title goes to Edit mode
    ''' and both boxes take the stored values. On a miss nothing changes, so the typed code and the
    ''' current mode remain.
    ''' </summary>
    Private Sub ShowArgroupcode(ByVal SeekCode As String)
        Dim mSqlCommand As String = ""
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlCommand = "Select * From Argroupcode Where Argroupcode=" & SqlParam("Argroupcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlCommand
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam(myCmd, "Argroupcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtArgroupcode.Text = mySqldr.Item("Argroupcode")
                TxtArgroupdes.Text = mySqldr.Item("Argroupdes")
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
    ''' "P" previews the report and any other value opens the designer, each gated by its own
    ''' permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSourceDs As DataSet
        Dim mReport As New Stimulsoft.Report.StiReport
        ' The template Rep_Argroupcode.mrt is read from the myReportPath folder.
        Dim mReportPath As String = myReportPath & "\Rep_Argroupcode.mrt"
        Dim mSqlCommand As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '//// Set Query to dataset
            mSqlCommand = "Select * From Argroupcode Order By Argroupcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlCommand, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlCommand, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlCommand, myConn)
            End Select
            mSourceDs = New DataSet
            myAdapter.Fill(mSourceDs, "Argroupcode")
            ' An empty table stops previewing with the not-found message, but the designer still
            ' opens with no rows.
            If mChkprintdata = "P" Then
                If mSourceDs.Tables("Argroupcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            '//// Report
            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            mReport.Load(mReportPath)
            ' Companyname and Printname are set after Compile, on the compiled report. The whole
            ' table is then registered under the name Argroupcode as the report's data.
            mReport.Compile()
            mReport("Companyname") = myCompanyName
            mReport("Printname") = myUserName
            mReport.RegData(mSourceDs)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekargroupcode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekargroupcode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Fills the seek grid with records whose code or description contains the seek text, ordered
    ''' by code.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        '//// Connect Database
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
        Dim mSqlCommand As String = ""
        Dim mDs As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlCommand = "Select * From Argroupcode Where Argroupcode Like " & SqlParam("Seek1") & " or Argroupdes Like " & SqlParam("Seek2")
            mSqlCommand &= " Order by Argroupcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlCommand, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlCommand, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlCommand, myConn)
            End Select
            ' Both patterns wrap the same text in %. Seek text "AB" gives "%AB%" and matches
            ' "XAB1" in either column. An empty box gives "%%" and returns every row with a
            ' non-null code or description.
            AddSqlParam(myAdapter.SelectCommand, "Seek1", "%" & TxtSeekargroupcode.Text & "%")
            AddSqlParam(myAdapter.SelectCommand, "Seek2", "%" & TxtSeekargroupcode.Text & "%")
            mDs = New DataSet
            myAdapter.Fill(mDs, "Argroupcode")
            GridControlSeekargroupcode.DataSource = mDs.Tables("Argroupcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub GridViewSeekargroupcode_Click(sender As System.Object, e As System.EventArgs) Handles GridViewSeekargroupcode.Click
        ' Clicking a grid row loads the focused row's code through ShowArgroupcode, which puts the
        ' form in Edit mode.
        If GridViewSeekargroupcode.RowCount > 0 Then
            ShowArgroupcode(GridViewSeekargroupcode.GetFocusedRowCellValue("Argroupcode"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(sender As System.Object, e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the seek text is cleared; the grid keeps its rows.
        TxtSeekargroupcode.Text = ""
    End Sub

    '/// Query parameters
    Private Function SqlParam(ByVal mName As String) As String
        ' OLE DB (type 0) gets the positional "?" marker and the other providers get a named
        ' "@name" marker. With OLE DB, the order of the AddSqlParam calls must therefore match the
        ' marker order in the SQL.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    ''' <summary>
    ''' mCommand is typed Object, so CreateParameter and Parameters.Add are resolved at run time on
    ''' whichever provider command is passed. A Nothing value is stored as an empty string. The name
    ''' always gets the "@" prefix, which the named providers match and OLE DB ignores in favour of
    ''' position.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As String)
        If mValue Is Nothing Then mValue = ""
        Dim mParam As Object = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub
End Class
