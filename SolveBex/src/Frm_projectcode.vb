' Maintains the Projectcode table, where each code carries a description, through a form that
' talks to OLE DB, SQL Server or MySQL depending on myDatabasetype. On load it applies the
' language file and reads the Permission row for the current user and form. It then sizes the form
' and clears the inputs into add mode. The current mode lives in the form title: ShowProjectcode
' switches it to edit when a code is found, ClearText and EditData switch it back to add, and
' SaveData reads it to choose AddData or EditData. Each write creates fresh shared connection and
' command objects and checks the key inside a ReadCommitted transaction before writing. In FHD
' size a search grid is also shown and is patched in place after saves and deletes instead of
' being requeried.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_projectcode
    ''' <summary>
    ''' The permission flags start as "Y", so without a matching Permission row every action stays
    ''' allowed. CheckPermission overwrites them with upper-cased column values, and only the value
    ''' "N" blocks anything.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the title as it stands after the language file is applied, and is passed to SetMode as
    ''' the base text each time the mode changes.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts. SetLanguage may replace any of them from MSG lines, and mErrorMsg is
    ''' prefixed to every exception message shown.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' The order matters. Language text is applied before mFormtext is captured, so the stored base
    ''' title is the translated one. CheckPermission runs before the form shows, Formsizemode may
    ''' load FHD captions and bind the grid, and ClearText comes last to set the add-mode title.
    ''' </summary>
    Private Sub Frm_projectcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CheckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" are handled; any other value keeps the designer size and grid
    ''' visibility. FHD also loads the FHD language file and binds the search grid to an
    ''' empty-shaped result.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Reads &lt;StartupPath&gt;\Language\&lt;form name&gt;.ns line by line. The first
    ''' comma-separated field picks which helper applies the line. For MSG lines the second field
    ''' picks which message field the helper result replaces. If the file is missing, every default
    ''' stays.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mPathFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mPathFile) Then
            Exit Sub
        Else
            Dim objReader As IO.StreamReader
            objReader = System.IO.File.OpenText(mPathFile)
            Dim mLine As String
            Dim mData() As String
            Dim mTask As String
            Try
                mLine = objReader.ReadLine
                Do Until mLine Is Nothing
                    ' Fields are split on every comma, so a value in the file cannot itself
                    ' contain a comma.
                    mData = Split(mLine, ",")
                    mTask = Trim(mData(0))
                    If mTask = "LAB" Or mTask = "BTN" Or mTask = "CHB" Or mTask = "TOT" Or mTask = "GRB" Or mTask = "TAB" Then ShowLangText(Me, TabControl, ToolTip, mData)
                    If mTask = "RBT" Then ShowLangRadio(Me, TabControl, mData)
                    If mTask = "CMB" Then ShowLangCombo(Me, TabControl, mData)
                    If mTask = "FRM" Then ShowLangForm(Me, mData)
                    If mTask = "TST" Or mTask = "TSP" Then ShowLangToolStrip(Me, mData)
                    If mTask = "MSG" Then
                        If mData(1) = "ADD" Then mAddMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "EDT" Then mEditMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "WAN" Then mWarningMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "DUP" Then mDupMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mData(1), mData)
                        If mData(1) = "ERR" Then mErrorMsg = ShowLangMSG(mData(1), mData)
                    End If
                    ' Reading stops at the first empty or whitespace-only line, and later lines
                    ' are ignored. At end of file ReadLine returns Nothing and VB Trim turns that
                    ' into an empty string, so this check also ends the loop.
                    mLine = objReader.ReadLine
                    If Trim(mLine).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            Finally
                ' Exceptions from the helpers are not caught here. They pass up to the caller
                ' after the reader is disposed.
                If Not (objReader Is Nothing) Then objReader.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same format as SetLanguage but reads the FHD file, targets TabControlFHD, and also
    ''' applies GRD lines to the search grid. MSG lines are not handled here, so messages come only
    ''' from the base file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mPathFile As String
        Dim intRow As Integer = 0
        Dim strImportScenario As String = ""
        mPathFile = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(mPathFile) Then
            Exit Sub
        Else
            Dim objReader As IO.StreamReader
            objReader = System.IO.File.OpenText(mPathFile)
            Dim mLine As String
            Dim mdata() As String
            Dim mTask As String
            Try
                mLine = objReader.ReadLine
                Do Until mLine Is Nothing
                    mdata = Microsoft.VisualBasic.Split(mLine, ",")
                    mTask = Trim(mdata(0))
                    If mTask = "LAB" Or mTask = "BTN" Or mTask = "CHB" Or mTask = "TOT" Or mTask = "GRB" Or mTask = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, mdata)
                    If mTask = "RBT" Then ShowLangRadio(Me, TabControlFHD, mdata)
                    If mTask = "CMB" Then ShowLangCombo(Me, TabControlFHD, mdata)
                    If mTask = "FRM" Then ShowLangForm(Me, mdata)
                    If mTask = "TST" Or mTask = "TSP" Then ShowLangToolStrip(Me, mdata)
                    If mTask = "GRD" Then ShowLangGrid(Me, GridViewSeekProjectcode, mdata)
                    mLine = objReader.ReadLine
                    If Trim(mLine).Length = 0 Then Exit Do

                Loop
                objReader.Close()
            Finally
                If Not (objReader Is Nothing) Then objReader.Dispose()
            End Try
        End If
    End Sub
    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Loads the Permission row for myUserCode and this form's Name. If a row is found, it stores
    ''' the six flags and disables the matching toolbar buttons. If none is found, the defaults
    ''' remain.
    ''' </summary>
    Private Sub CheckPermission()
        ' For values other than 0, 1 and 2 nothing new is created, and whatever objects the shared
        ' fields already hold are used.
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
        Dim mCmdTxt As String = ""
        Dim mFormname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmdTxt = "Select * From Permission Where Usercode=" & ParamMark("Usercode") & " "
            mCmdTxt = mCmdTxt & "And Formname=" & ParamMark("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmdTxt
                .Connection = myConn
                .Parameters.Clear()
                ' A Nothing user code is sent as an empty string, which then only matches
                ' Permission rows whose Usercode is empty.
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first returned row is read. HasRows is true whenever the query returned any
            ' row at all.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' One Save button serves both modes, so it is disabled only when both add and edit
                ' are denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is posted with BeginInvoke so it runs after the Load handler has finished
                ' rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down send Tab, and Up sends Shift+Tab (the "+" prefix in SendKeys). Function keys
    ''' mirror the toolbar: F2 save, F3 delete, F4 clear, F5 print, F6 design, F9 close, and F12
    ''' passes the title through SwitchMode.
    ''' </summary>
    Private Sub Frm_projectcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' "=" binds tighter than And, so this reads as Control held and key L. The form name
            ' is handed to the language editor through myFormParameterStrA. The editor is skipped
            ' when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If Not myVersion = "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim mLanguage As Frm_language = New Frm_language
                    If myFormSize = "ORG" Then
                        mLanguage.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        mLanguage.StartPosition = FormStartPosition.CenterScreen
                    End If
                    mLanguage.ShowDialog()
                    mLanguage.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled, so it goes no further once KeyDown has already turned
    ''' Enter into a Tab.
    ''' </summary>
    Private Sub Frm_projectcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to add mode with both fields blank, and puts focus in the code box for the
    ''' next entry.
    ''' </summary>
    Private Sub ClearText()
        Text = SetMode(mFormtext, "Add")
        TxtProjectcode.Text = ""
        TxtProjectdes.Text = ""
        TxtProjectcode.Focus()
    End Sub
    ''' <summary>
    ''' Binds the search grid to the Projectcode table's columns. Rows appear only if a code equals
    ''' the literal in the filter, so the grid normally starts with no rows.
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
        Dim mySdr As DataSet
        Dim mCmdTxt As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmdTxt = "Select * from Projectcode Where Projectcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCmdTxt, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCmdTxt, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCmdTxt, myConn)
            End Select
            mySdr = New DataSet
            myAdapter.Fill(mySdr, "Projectcode")
            GridControlSeekProjectcode.DataSource = mySdr.Tables("Projectcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Close runs in both the Try and the Finally. Closing an ADO.NET connection that is
            ' already closed does not throw.
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' If add and edit are both denied, nothing happens. Otherwise the title mode decides. For
    ''' example, a fresh form or one cleared with F4 is in add mode and runs AddData, while a form
    ''' just filled by ShowProjectcode is in edit mode and runs EditData.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
    ''' <summary>
    ''' Requires a non-blank code and a Yes answer. Then, in one transaction, it checks for an
    ''' existing code, inserts the new one, updates the grid and commits.
    ''' </summary>
    Private Sub AddData()
        If Not mCanadd = "N" Then
            If Trim(TxtProjectcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Answering No leaves before any connection is created.
                If (MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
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
                Dim mCmdTxt As String = ""
                Try
                    With myConn
                        If .State = ConnectionState.Open Then .Close()
                        .ConnectionString = myStrConn
                        .Open()
                    End With
                    ' SqlClient requires every command on a connection with an open transaction to
                    ' carry that transaction, so .Transaction is set on both the lookup and the
                    ' insert.
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    mCmdTxt = "Select * From  Projectcode Where Projectcode=" & ParamMark("Projectcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmdTxt
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        ' The code is stored as typed, untrimmed, while the blank check trims. So
                        ' " A1" and "A1" count as different codes here.
                        .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' A duplicate stops the save before anything is written. The reader and
                    ' connection are closed without a commit.
                    If mySqldr.HasRows = True Then
                        MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    Else
                        ' The reader is closed before the insert runs on the same connection,
                        ' because ADO.NET providers allow only one open reader per connection by
                        ' default.
                        mySqldr.Close()
                        mCmdTxt = "Insert Into Projectcode (Projectcode,Projectdes) "
                        mCmdTxt = mCmdTxt & "Values (" & ParamMark("Projectcode") & ","
                        mCmdTxt = mCmdTxt & ParamMark("Projectdes") & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mCmdTxt
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                            .Parameters.AddWithValue("@Projectdes", TxtProjectdes.Text)
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' The grid is updated inside the Try and before Commit, so a failed insert
                    ' skips it.
                    AdditemFHD()
                    myTr.Commit()
                    myConn.Close()
                    ' If myClearText is not "Y", the values stay and the title stays in add mode.
                    ' Pressing F2 again then hits the duplicate check for the code just saved.
                    If myClearText = "Y" Then ClearText()
                Catch ex As Exception
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Rollback errors are swallowed so that the original error is the only message
                    ' the user sees.
                    Try
                        myTr.Rollback()
                    Catch
                    End Try
                Finally
                    myConn.Close()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only Projectdes is updated, because Projectcode is the key that locates the row and cannot
    ''' be changed here. If the code does not exist, the not-found message is shown and nothing is
    ''' written.
    ''' </summary>
    Private Sub EditData()
        If Not mCanedit = "N" Then
            If Trim(TxtProjectcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                If (MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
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
                Dim mCmdTxt As String = ""
                Try
                    With myConn
                        If .State = ConnectionState.Open Then .Close()
                        .ConnectionString = myStrConn
                        .Open()
                    End With
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    mCmdTxt = "Select * From  Projectcode Where Projectcode=" & ParamMark("Projectcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmdTxt
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = False Then
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    Else
                        mySqldr.Close()
                        mCmdTxt = "Update Projectcode Set "
                        mCmdTxt = mCmdTxt & "Projectdes=" & ParamMark("Projectdes") & " "
                        mCmdTxt = mCmdTxt & "Where Projectcode=" & ParamMark("Projectcode") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mCmdTxt
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            ' Projectdes is added before Projectcode because that is the order of
                            ' their markers in the UPDATE. This ordering is needed for the
                            ' positional "?" markers of OLE DB.
                            .Parameters.AddWithValue("@Projectdes", TxtProjectdes.Text)
                            .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                            .ExecuteNonQuery()
                        End With
                    End If
                    EdititemFHD()
                    myTr.Commit()
                    myConn.Close()
                    If myClearText = "Y" Then ClearText()
                Catch ex As Exception
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Try
                        myTr.Rollback()
                    Catch
                    End Try
                Finally
                    ' The Finally runs on every path past the confirmation, including the
                    ' not-found exit and errors, so the title always returns to add mode. For
                    ' example, after loading A1 and saving with myClearText not "Y", A1 stays on
                    ' screen but the next F2 tries to insert it and reports a duplicate.
                    Text = SetMode(mFormtext, "Add")
                    myConn.Close()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' In FHD size this appends the saved code and description to the search grid without
    ''' requerying. After the values are set, a second AddNewRow starts another row, and the newly
    ''' focused row is then deleted so only the filled row remains.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        GridViewSeekProjectcode.AddNewRow()
        GridViewSeekProjectcode.SetFocusedRowCellValue(GridViewSeekProjectcode.Columns("Projectcode"), TxtProjectcode.Text)
        GridViewSeekProjectcode.SetFocusedRowCellValue(GridViewSeekProjectcode.Columns("Projectdes"), TxtProjectdes.Text)
        GridViewSeekProjectcode.AddNewRow()
        GridViewSeekProjectcode.DeleteRow(GridViewSeekProjectcode.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' In FHD size this updates the description on every grid row whose code equals the text box. A
    ''' new row is added only when the grid is completely empty, so a code missing from a non-empty
    ''' grid is not added.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For i = 0 To GridViewSeekProjectcode.RowCount - 1
            If GridViewSeekProjectcode.GetRowCellValue(i, GridViewSeekProjectcode.Columns("Projectcode")) = TxtProjectcode.Text Then
                GridViewSeekProjectcode.SetRowCellValue(i, GridViewSeekProjectcode.Columns("Projectdes"), TxtProjectdes.Text)
            End If
        Next
        If GridViewSeekProjectcode.RowCount = 0 Then
            GridViewSeekProjectcode.AddNewRow()
            GridViewSeekProjectcode.SetFocusedRowCellValue(GridViewSeekProjectcode.Columns("Projectcode"), TxtProjectcode.Text)
            GridViewSeekProjectcode.SetFocusedRowCellValue(GridViewSeekProjectcode.Columns("Projectdes"), TxtProjectdes.Text)
            GridViewSeekProjectcode.AddNewRow()
            GridViewSeekProjectcode.DeleteRow(GridViewSeekProjectcode.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes only the first grid row whose code matches, then stops. Stopping also avoids the row
    ''' indexes shifting under the loop after a deletion.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For i = 0 To GridViewSeekProjectcode.RowCount - 1
            If GridViewSeekProjectcode.GetRowCellValue(i, GridViewSeekProjectcode.Columns("Projectcode")) = TxtProjectcode.Text Then
                GridViewSeekProjectcode.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' This follows the same lookup-then-write transaction pattern as EditData but issues a DELETE.
    ''' After a successful commit the form is always cleared, whatever myClearText holds.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtProjectcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

            If (MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then Exit Sub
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
            Dim mCmdTxt As String = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mCmdTxt = "Select * From  Projectcode Where Projectcode=" & ParamMark("Projectcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mCmdTxt
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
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
                    mCmdTxt = "Delete From Projectcode "
                    mCmdTxt = mCmdTxt & "Where Projectcode=" & ParamMark("Projectcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmdTxt
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                        .ExecuteNonQuery()
                    End With
                End If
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
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaving the code box loads the record if the code exists. If it does not, the mode and
    ''' description stay unchanged. For example, after loading A1 in edit mode, typing a new code A2
    ''' and tabbing out keeps edit mode and A1's description, so F2 runs EditData and reports not
    ''' found.
    ''' </summary>
    Private Sub TxtProjectcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProjectcode.Leave
        If TxtProjectcode.Text.Length > 0 Then
            ShowProjectcode(TxtProjectcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' The code to load is read from myFormParameterStrA after the modal dialog closes. A blank or
    ''' whitespace value loads nothing.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim mSeekCode As New Frm_seekprojectcode
        If myFormSize = "ORG" Then mSeekCode.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then mSeekCode.StartPosition = FormStartPosition.CenterScreen
        mSeekCode.ShowDialog(Me)
        mSeekCode.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowProjectcode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Looks up one exact code and, if found, fills both boxes from the row and switches the title
    ''' to edit mode. If no row is found, the fields and mode are left as they were.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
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
        Dim mCmdTxt As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmdTxt = "Select * From Projectcode Where Projectcode=" & ParamMark("Projectcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmdTxt
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Projectcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                ' The code box is overwritten with the stored value. Where the database comparison
                ' ignores case, typing "a1" is replaced by the stored "A1".
                TxtProjectcode.Text = mySqldr.Item("Projectcode")
                TxtProjectdes.Text = mySqldr.Item("Projectdes")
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
    ''' "P" previews the report and "D" opens the report designer, each checked against its own
    ''' permission flag. All rows are loaded in code order. An empty table stops only the preview,
    ''' so the designer can still open with no data.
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
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySdr As DataSet
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim RptFile As String = myReportPath & "\Rep_projectcode.mrt"
        Dim mCmdTxt As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmdTxt = "Select * From Projectcode Order By Projectcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCmdTxt, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCmdTxt, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCmdTxt, myConn)
            End Select
            mySdr = New DataSet
            myAdapter.Fill(mySdr, "Projectcode")
            If mChkprintdata = "P" Then
                If mySdr.Tables("Projectcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The script language is set before Load. The Companyname and Printname variables are
            ' set only after Compile, on the compiled report, and then the DataSet is registered
            ' as the report's data.
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
            myReport.Load(RptFile)
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName
            myReport.RegData(mySdr)
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnSeekProjectcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekProjectcode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Searches with the one text box as a substring of either the code or the description. For
    ''' example, "12" matches code P120 and any description containing 12. An empty box becomes "%%"
    ''' and matches every row whose code or description is not null.
    ''' </summary>
    Private Sub SeekDataFHD()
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
        Dim mySdr As DataSet
        Dim mCmdTxt As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The code marker comes before the description marker. The parameters below are added
            ' in the same order, which the positional OLE DB markers need.
            Dim strnumber() As String = {"Select * From Projectcode Where Projectcode Like ", ParamMark("Seekcode"), " or Projectdes Like ", ParamMark("Seekdes")}
            mCmdTxt = String.Concat(strnumber)
            mCmdTxt = mCmdTxt & " Order by Projectcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCmdTxt, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCmdTxt, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCmdTxt, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekcode", "%" & TxtSeekProjectcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekdes", "%" & TxtSeekProjectcode.Text & "%")
            mySdr = New DataSet
            myAdapter.Fill(mySdr, "Projectcode")
            ' Rebinding replaces the grid's rows, including any rows patched in by the save and
            ' delete helpers.
            GridControlSeekProjectcode.DataSource = mySdr.Tables("Projectcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the grid loads the focused row's code through ShowProjectcode, which switches the
    ''' form to edit mode when the row still exists in the table.
    ''' </summary>
    Private Sub GridViewSeekProjectcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekProjectcode.Click
        If GridViewSeekProjectcode.RowCount > 0 Then
            ShowProjectcode(GridViewSeekProjectcode.GetFocusedRowCellValue("Projectcode"))
        End If
    End Sub
    ''' <summary>
    ''' Only the search text is cleared; the grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekProjectcode.Text = ""
    End Sub
End Class
