' Maintains the Apgroupcode lookup table, where each row pairs a code with a description, through
' a single Windows form. It can add, edit, delete, look up and print rows. Every database action
' follows the same path: it builds a provider-specific connection and command from myDatabasetype,
' opens myStrConn, and runs parameterized SQL whose placeholders come from DbParamName. Add, edit
' and delete each run inside a transaction. Permission flags are loaded once from the Permission
' table and checked again inside each action. The form title holds the current Add or Edit mode,
' set through SetMode and read back through ChkMode. In the FHD layout, a search grid is kept in
' step with each successful write.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
''' <summary>
''' Form-level state is limited to permission flags and message texts; connections, commands,
''' readers and transactions are shared globals that each method recreates before use.
''' </summary>
Public Class Frm_apgroupcode
    ''' <summary>
    ''' Permission flags default to "Y", so every action stays allowed when no Permission row exists
    ''' for this user and form; CleckPermission overwrites them only when a row is found.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts, which SetLanguage replaces one by one when the language file has a
    ''' matching MSG entry.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    '*****************************End Of Defind******************************
    Private Sub Frm_apgroupcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Order matters here: the language text is applied before mFormtext is captured, so the
        ' translated title becomes the base that SetMode decorates; ClearText runs last to put the
        ' form into Add mode.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub

    ''' <summary>
    ''' OleDb (type 0) only understands positional "?" markers, so parameters must be added in the
    ''' same order as the markers appear in the SQL; SqlClient and MySql get named "@" markers that
    ''' match the "@" names passed to AddWithValue.
    ''' </summary>
    Private Function DbParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' "ORG" keeps the compact layout with the search tab hidden. "FHD" enlarges the form, shows
    ''' the search tab, applies its own language file and binds an empty grid so the grid has its
    ''' columns before any search runs.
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
    ''' Reads a comma-separated language file named after the form from the Language folder under
    ''' the startup path and returns quietly when that file is absent.
    ''' </summary>
    Private Sub SetLanguage()
        Dim LineStr As String
        Dim myArr() As String
        Dim FN, FormFileName As String
        ' The file name comes from Me.Name, so renaming the form means the language file must be
        ' renamed to match.
        FN = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(FN) = False Then
            Exit Sub
        End If

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(FN)
            LineStr = MyReader.ReadLine()
            Do While (Not LineStr Is Nothing)
                ' The first field is a tag that picks the handler, for example a line
                ' "MSG,DEL,..." replaces mDeleteMsg; lines with unknown tags are skipped.
                myArr = Split(LineStr, ",")
                FormFileName = Trim(myArr(0))
                If FormFileName = "LAB" Or FormFileName = "BTN" Or FormFileName = "CHB" Or FormFileName = "TOT" Or FormFileName = "GRB" Or FormFileName = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myArr)
                End If
                If FormFileName = "RBT" Then
                    ShowLangRadio(Me, TabControl, myArr)
                End If
                If FormFileName = "CMB" Then
                    ShowLangCombo(Me, TabControl, myArr)
                End If
                If FormFileName = "FRM" Then
                    ShowLangForm(Me, myArr)
                End If
                If FormFileName = "TST" Or FormFileName = "TSP" Then
                    ShowLangToolStrip(Me, myArr)
                End If
                If FormFileName = "MSG" Then
                    If myArr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                    If myArr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                End If

                LineStr = MyReader.ReadLine()
                ' At end of file ReadLine returns Nothing, and Trim(Nothing) gives an empty
                ' string, so the loop ends there; a blank line in the middle of the file also
                ' stops reading, so any lines after it are ignored.
                If Trim(LineStr).Length = 0 Then Exit Do
            Loop

            MyReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Same reader as SetLanguage, but it targets TabControlFHD, uses the "FHD.ns" file, adds GRD
    ''' lines for the search grid's captions and does not handle MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()

        Dim LineStr As String
        Dim myArr() As String
        Dim FN, FormFileName As String
        FN = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If File.Exists(FN) = False Then
            Exit Sub
        End If

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(FN)
            LineStr = MyReader.ReadLine()
            Do While (Not LineStr Is Nothing)
                myArr = Split(LineStr, ",")
                FormFileName = Trim(myArr(0))
                If FormFileName = "LAB" Or FormFileName = "BTN" Or FormFileName = "CHB" Or FormFileName = "TOT" Or FormFileName = "GRB" Or FormFileName = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, myArr)
                End If
                If FormFileName = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, myArr)
                End If
                If FormFileName = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, myArr)
                End If
                If FormFileName = "FRM" Then
                    ShowLangForm(Me, myArr)
                End If
                If FormFileName = "TST" Or FormFileName = "TSP" Then
                    ShowLangToolStrip(Me, myArr)
                End If
                If FormFileName = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekapgroupcode, myArr)
                End If

                LineStr = MyReader.ReadLine()
                If Trim(LineStr).Length = 0 Then Exit Do
            Loop

            MyReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Connects to the database, reads this user's row for this form, turns the flags into toolbar
    ''' state, and closes the form when opening is denied.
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

        Dim mUsercode As String = ""
        Dim mSqlstr As String = ""
        Dim mFormname As String
        mFormname = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The SQL has the Usercode marker before the Formname marker, which matches the order
            ' the parameters are added below, as OleDb's positional binding requires.
            mSqlstr = "Select * From Permission Where Usercode=" & DbParamName("Usercode") & " "
            mSqlstr = mSqlstr & "And Formname=" & DbParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is checked; only the first matching row is used, and
            ' when nothing matches the "Y" defaults stay in place.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so a stored "n" denies the action just as "N" does.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both add and edit are denied, because the one button
                ' serves both modes.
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
                    ' The close is queued with BeginInvoke because this runs during Load; the form
                    ' closes once the Load handler has returned.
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
    ''' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab; the
    ''' function keys mirror the toolbar buttons.
    ''' </summary>
    Private Sub Frm_apgroupcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        End If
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
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            ' F12 changes the mode held in the title through SwitchMode, which SaveData later
            ' reads with ChkMode.
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Ctrl+L opens the language editor for this form unless myVersion is "SS"; the form name
        ' is passed through the global myFormParameterStrA.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myLanguagefrom As New Frm_language
                If myFormSize = "ORG" Then
                    myLanguagefrom.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myLanguagefrom.StartPosition = FormStartPosition.CenterScreen
                End If
                myLanguagefrom.ShowDialog()
                myLanguagefrom.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, since KeyDown already turned that key into a Tab.
    ''' </summary>
    Private Sub Frm_apgroupcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Returns to Add mode by rebuilding the title from mFormtext, then empties both fields and
    ''' puts focus back on the code box.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtApgroupcode.Text = ""

        TxtApgroupdes.Text = ""
        TxtApgroupcode.Focus()
    End Sub
    ''' <summary>
    ''' The query filters on one fixed literal code, so it normally returns no rows. Its purpose is
    ''' to bind the grid to a table that already has the Apgroupcode columns, which AdditemFHD and
    ''' EdititemFHD address by name.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mSqlstr As String = ""
        Dim ds As DataSet

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * from Apgroupcode Where Apgroupcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "Apgroupcode")

            GridControlSeekapgroupcode.DataSource = ds.Tables("Apgroupcode")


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
    ''' Both operations need the same button, so the combined check comes first; AddData and
    ''' EditData each check their own flag again.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' The mode lives in the title: ClearText sets "Add", and ShowApgroupcode sets "Edit" when
        ' a code is found.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

    ''' <summary>
    ''' Checks permission, checks that a code was entered and asks for confirmation; then, inside
    ''' one ReadCommitted transaction, it checks for a duplicate and inserts the row.
    ''' </summary>
    Private Sub AddData()
        Dim mSqlstr As String
        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtApgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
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
            mSqlstr = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' The duplicate check and the insert share this transaction, so both run on the
                ' same connection under ReadCommitted.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


                mSqlstr = "Select * From  Apgroupcode Where Apgroupcode=" & DbParamName("Apgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' An existing row with the same code stops the insert; the reader is closed and
                ' the connection shut without a commit.
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close() : myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()

                ' Column order and marker order agree (code, then description), and the parameters
                ' are added in that same order for OleDb.
                mSqlstr = "Insert Into Apgroupcode (Apgroupcode,Apgroupdes) "
                mSqlstr = mSqlstr & "Values (" & DbParamName("Apgroupcode") & ","
                mSqlstr = mSqlstr & DbParamName("Apgroupdes") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
                    .Parameters.AddWithValue("@Apgroupdes", TxtApgroupdes.Text)
                    .ExecuteNonQuery()
                End With
                ' The FHD grid row is added before the commit; when the commit throws, the Catch
                ' rolls back the database, but the grid row added here stays.
                AdditemFHD()
                myTr.Commit()
                myConn.Close()
                ' myClearText is a global setting; when it is not "Y", the saved values stay on
                ' screen and the form stays in Add mode.
                If myClearText = "Y" Then
                    ClearText()
                End If

            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The rollback sits in its own Try so that a failing rollback cannot hide the
                ' original error, which has already been shown.
                Try
                    myTr.Rollback()
                Catch : End Try
            Finally
                myConn.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Mirrors AddData, but the row must already exist; only Apgroupdes is updated, with the code
    ''' acting as the key.
    ''' </summary>
    Private Sub EditData()
        Dim mSqlstr As String
        If mCanedit = "N" Then
            Exit Sub
        End If
        If Trim(TxtApgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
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
            mSqlstr = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                mSqlstr = "Select * From  Apgroupcode Where Apgroupcode=" & DbParamName("Apgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' A code that is no longer stored can only be added, so the next Save inserts it.
                    Me.Text = SetMode(mFormtext, "Add")
                    mySqldr.Close() : myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()

                mSqlstr = "Update Apgroupcode Set "
                mSqlstr = mSqlstr & "Apgroupdes=" & DbParamName("Apgroupdes") & " "
                mSqlstr = mSqlstr & "Where Apgroupcode=" & DbParamName("Apgroupcode") & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    ' The parameters are added description first, then code, because that is the
                    ' order of the markers in the Update statement; swapping them would bind the
                    ' values to the wrong columns under OleDb.
                    .Parameters.AddWithValue("@Apgroupdes", TxtApgroupdes.Text)
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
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
                Catch : End Try
            Finally
                ' The form stays in Edit mode, so a code still on screen is updated again by the
                ' next Save; ClearText returns it to Add mode.
                myConn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs only in the FHD layout. It fills a new grid row with the saved values; the second
    ''' AddNewRow moves focus to a fresh blank row, which DeleteRow on the focused handle then
    ''' removes, leaving the filled row in place.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekapgroupcode.AddNewRow()
        GridViewSeekapgroupcode.SetFocusedRowCellValue(GridViewSeekapgroupcode.Columns("Apgroupcode"), TxtApgroupcode.Text)
        GridViewSeekapgroupcode.SetFocusedRowCellValue(GridViewSeekapgroupcode.Columns("Apgroupdes"), TxtApgroupdes.Text)
        GridViewSeekapgroupcode.AddNewRow()
        GridViewSeekapgroupcode.DeleteRow(GridViewSeekapgroupcode.FocusedRowHandle)

    End Sub
    ''' <summary>
    ''' Updates the description in every grid row whose code equals the text box. If the grid is
    ''' empty, it appends the row the same way AdditemFHD does; when the grid has rows but none
    ''' match, nothing is added.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        For i As Integer = 0 To GridViewSeekapgroupcode.RowCount - 1
            If GridViewSeekapgroupcode.GetRowCellValue(i, GridViewSeekapgroupcode.Columns("Apgroupcode")) = TxtApgroupcode.Text Then
                GridViewSeekapgroupcode.SetRowCellValue(i, GridViewSeekapgroupcode.Columns("Apgroupdes"), TxtApgroupdes.Text)
            End If
        Next

        If GridViewSeekapgroupcode.RowCount = 0 Then
            GridViewSeekapgroupcode.AddNewRow()
            GridViewSeekapgroupcode.SetFocusedRowCellValue(GridViewSeekapgroupcode.Columns("Apgroupcode"), TxtApgroupcode.Text)
            GridViewSeekapgroupcode.SetFocusedRowCellValue(GridViewSeekapgroupcode.Columns("Apgroupdes"), TxtApgroupdes.Text)
            GridViewSeekapgroupcode.AddNewRow()
            GridViewSeekapgroupcode.DeleteRow(GridViewSeekapgroupcode.FocusedRowHandle)
        End If

    End Sub
    ''' <summary>
    ''' Removes the first grid row whose code matches, then stops, so rows that shift up after the
    ''' deletion are never visited.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        For i As Integer = 0 To GridViewSeekapgroupcode.RowCount - 1
            If GridViewSeekapgroupcode.GetRowCellValue(i, GridViewSeekapgroupcode.Columns("Apgroupcode")) = TxtApgroupcode.Text Then
                GridViewSeekapgroupcode.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Follows the AddData pattern: it checks the delete flag, a non-empty code and confirmation,
    ''' verifies the row exists inside the transaction, and deletes it.
    ''' </summary>
    Private Sub DeleteData()
        Dim mSqlstr As String
        If mCandelete = "N" Then
            Exit Sub
        End If

        If Trim(TxtApgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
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
            mSqlstr = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mSqlstr = "Select * From  Apgroupcode Where Apgroupcode=" & DbParamName("Apgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close() : myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
                mSqlstr = "Delete From Apgroupcode "
                mSqlstr = mSqlstr & "Where Apgroupcode=" & DbParamName("Apgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", TxtApgroupcode.Text)
                    .ExecuteNonQuery()
                End With
                ' The grid row is removed before the commit, so the grid is already updated when
                ' the commit runs.
                DeleteitemFHD()
                myTr.Commit()
                myConn.Close()

                ' Unlike add and edit, a successful delete always clears the fields, whatever
                ' myClearText holds.
                ClearText()

            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try
                    myTr.Rollback()
                Catch : End Try
            Finally
                myConn.Close()
            End Try
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the code box looks up the typed code; a match fills the description and switches to
    ''' Edit mode.
    ''' </summary>
    Private Sub TxtApgroupcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtApgroupcode.Leave
        If TxtApgroupcode.Text.Length > 0 Then
            ShowApgroupcode(TxtApgroupcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens the lookup dialog modally and then reads the chosen code from the global
    ''' myFormParameterStrA; whitespace-only or empty values are ignored.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim SeekprogramFrm As New Frm_seekapgroupcode
        If myFormSize = "ORG" Then
            SeekprogramFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            SeekprogramFrm.StartPosition = FormStartPosition.CenterScreen
        End If
        SeekprogramFrm.ShowDialog(Me)
        SeekprogramFrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApgroupcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Loads one row by exact code. When no row matches, the title, mode and both fields are left
    ''' as they were.
    ''' </summary>
    Private Sub ShowApgroupcode(ByVal SeekCode As String)

        Dim mSqlstr As String
        If SeekCode.Length = 0 Then
            Exit Sub
        Else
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
            mSqlstr = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                mSqlstr = "Select * From Apgroupcode Where Apgroupcode=" & DbParamName("Apgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apgroupcode", SeekCode)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()

                If mySqldr.HasRows = True Then
                    Me.Text = SetMode(mFormtext, "Edit")
                    ' The code is reloaded from the database, so the box shows the stored value
                    ' rather than the typed one.
                    TxtApgroupcode.Text = mySqldr.Item("Apgroupcode")

                    ' Converting a DBNull description to String throws, and that case ends in the
                    ' Catch with the error message.
                    TxtApgroupdes.Text = mySqldr.Item("Apgroupdes")
                End If
                mySqldr.Close()
                myConn.Close()
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
            End Try
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and requires print permission; any other value opens the report
    ''' designer and requires design permission.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim ds As DataSet
        Dim ReportFile As String
        Dim report As Stimulsoft.Report.StiReport
        Dim mSqlstr As String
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
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        report = New Stimulsoft.Report.StiReport
        ' The report layout is loaded from Rep_Apgroupcode.mrt in myReportPath, and its data
        ' source is the DataSet table named "Apgroupcode" filled below.
        ReportFile = myReportPath & "\Rep_Apgroupcode.mrt"
        mSqlstr = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlstr = "Select * From Apgroupcode Order By Apgroupcode"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Apgroupcode")
            ' An empty table stops only the preview; the designer still opens with no rows, so a
            ' layout can be edited before any data exists.
            If mChkprintdata = "P" Then
                If ds.Tables("Apgroupcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            report.Load(ReportFile)
            ' The report is compiled before the Companyname and Printname variables are assigned,
            ' and the data is registered after that; Show or Design then runs on the compiled
            ' report.
            report.Compile()
            report("Companyname") = myCompanyName
            report("Printname") = myUserName
            report.RegData(ds)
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

    Private Sub BtnSeekapgroupcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekapgroupcode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Runs the search tab: it fills the grid with every row whose code or description contains the
    ''' search text, sorted by code.
    ''' </summary>
    Private Sub SeekDataFHD()

        Dim ds As DataSet
        Cursor.Current = Cursors.WaitCursor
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
        Dim mSqlstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The same search text is bound twice because OleDb binds by position and needs one
            ' value per marker, even though both markers carry the same pattern.
            mSqlstr = "Select * From Apgroupcode Where Apgroupcode Like " + DbParamName("Seek1")
            mSqlstr = mSqlstr + " or Apgroupdes Like " + DbParamName("Seek2")
            mSqlstr = mSqlstr + " Order by Apgroupcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select
            ' The text is wrapped in "%" on both sides, so "AB" matches "XAB1"; an empty box gives
            ' "%%", which matches every row whose code or description is not null.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekapgroupcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekapgroupcode.Text & "%")
            ds = New DataSet
            myAdapter.Fill(ds, "Apgroupcode")
            GridControlSeekapgroupcode.DataSource = ds.Tables("Apgroupcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a grid row loads that row's code into the edit fields through ShowApgroupcode,
    ''' which also switches to Edit mode; the RowCount check skips clicks on an empty grid.
    ''' </summary>
    Private Sub GridViewSeekapgroupcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekapgroupcode.Click
        If GridViewSeekapgroupcode.RowCount > 0 Then
            ShowApgroupcode(GridViewSeekapgroupcode.GetFocusedRowCellValue("Apgroupcode"))
        End If
    End Sub

    ''' <summary>
    ''' Clears only the search box; the grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekapgroupcode.Text = ""
    End Sub
End Class
