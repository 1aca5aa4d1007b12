' Maintains the Locationcode table. A user types or looks up a code, and the form adds, updates or
' deletes that row, prints or designs a report of all codes, and in the FHD layout keeps a search
' grid in step with each change. Every database method rebuilds the shared connection and command
' objects for the provider chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and gets its
' placeholders from SqlParam. Whether Save adds or edits is held in the form caption: ClearText
' sets Add mode, and ShowLocationcode sets Edit mode when the code exists. Load runs SetLanguage
' before saving the caption and runs CleckPermission before any action, because each action checks
' the permission fields.
Imports MySql.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Public Class Frm_locationcode

    ''' <summary>
    ''' Permission flags start as "Y". Only "N" blocks an action, so a user with no Permission row
    ''' can do everything.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' Base caption saved after translation. SetMode builds the Add or Edit caption from it, so the
    ''' mode never piles onto an earlier mode text.
    ''' </summary>
    Private mFormtext As String = ""

    ''' <summary>
    ''' Default messages. SetLanguage can replace each one from MSG lines in the language file.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Order matters here. The language file is created, then applied, and only then is the caption
    ''' captured as mFormtext. Permissions are read before ClearText puts the form into Add mode.
    ''' </summary>
    Private Sub Frm_locationcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

    End Sub

    Private Function SqlParam(ByVal mIndex As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mIndex
    End Function

    ''' <summary>
    ''' ORG gives the compact layout with the search grid tab hidden. FHD enlarges the form, shows
    ''' that tab, applies its own language file and loads an empty grid. Any other value leaves size
    ''' and visibility as designed.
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
    ''' Reads the comma-separated language file named after the form, line by line. The first field
    ''' is a control-type tag that picks which helper applies the line. A missing file leaves the
    ''' design-time text unchanged.
    ''' </summary>
    Private Sub SetLanguage()

        Dim ns As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(ns) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(ns)
            Dim s As String = sr.ReadLine
            Dim mLng() As String
            Dim mType As String
            Do While Not s Is Nothing
                mLng = Split(s, ",")
                mType = Trim(mLng(0))

                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mLng)
                End If

                If mType = "RBT" Then ShowLangRadio(Me, TabControl, mLng)
                If mType = "CMB" Then ShowLangCombo(Me, TabControl, mLng)
                If mType = "FRM" Then ShowLangForm(Me, mLng)
                If mType = "TST" Or mType = "TSP" Then ShowLangToolStrip(Me, mLng)

                ' The second field picks which message string is replaced, for example
                ' "MSG,ADD,..." replaces mAddMsg.
                If mType = "MSG" Then
                    If mLng(1) = "ADD" Then mAddMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "EDT" Then mEditMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "WAN" Then mWarningMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "DUP" Then mDupMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mLng(1), mLng)
                    If mLng(1) = "ERR" Then mErrorMsg = ShowLangMSG(mLng(1), mLng)
                End If

                s = sr.ReadLine
                ' Trim of Nothing gives an empty string, so reading stops at end of file or at the
                ' first blank line. Lines after a blank line are ignored.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Same format as SetLanguage, but it reads the FHD file, targets TabControlFHD and also
    ''' handles GRD lines for the search grid's columns. It reads no MSG lines, so messages come
    ''' only from the main file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mIndex As Integer = 0
        Dim ns As String = ""
        ns = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If Not System.IO.File.Exists(ns) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(ns)
            Dim s As String = sr.ReadLine
            Dim mLng() As String
            Dim mType As String
            Do While Not s Is Nothing
                mLng = Split(s, ",")
                mType = Trim(mLng(0))

                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, mLng)
                End If
                If mType = "RBT" Then ShowLangRadio(Me, TabControlFHD, mLng)
                If mType = "CMB" Then ShowLangCombo(Me, TabControlFHD, mLng)
                If mType = "FRM" Then ShowLangForm(Me, mLng)
                If mType = "TST" Or mType = "TSP" Then ShowLangToolStrip(Me, mLng)

                If mType = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekLocationcode, mLng)
                End If

                s = sr.ReadLine
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up the row for the current user and this form's name. When a row exists, it copies the
    ''' six flags (upper-cased, so "n" also denies) and disables the matching toolbar buttons. Save
    ''' is disabled only when both add and edit are denied, because it does either one.
    ''' </summary>
    Private Sub CleckPermission()

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Dim mFormname As String = Me.Name

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Both user code and form name are bound as parameters. For OleDb, p0 must be added
            ' before p1 to match the two "?" markers.
            mSQLstr = "Select * From Permission Where Usercode=" & SqlParam(0) & " "
            mSQLstr = mSQLstr & "And Formname=" & SqlParam(1)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", myUserCode)
                .Parameters.AddWithValue("@p1", mFormname)
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                ' Read is called once. Only the first matching row counts, and HasRows decides
                ' whether the defaults stay.
                .Read()
                If .HasRows = True Then
                    mCanopen = .Item("Canopen").ToString.ToUpper
                    mCanadd = .Item("Canadd").ToString.ToUpper
                    mCanedit = .Item("Canedit").ToString.ToUpper
                    mCandelete = .Item("Candelete").ToString.ToUpper
                    mCanprint = .Item("Canprint").ToString.ToUpper
                    mCandesign = .Item("Candesign").ToString.ToUpper
                    If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                    If mCandelete = "N" Then ToolStripDel.Enabled = False
                    If mCanprint = "N" Then ToolStripPrint.Enabled = False
                    If mCandesign = "N" Then ToolStripDesign.Enabled = False
                    ' Close is queued with BeginInvoke so it runs after the Load handler returns,
                    ' instead of closing the form while it is still loading.
                    If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End With

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down arrow move focus forward by sending Tab. Up sends Shift+Tab ("+" is Shift in
    ''' SendKeys). F2 to F6, F9 and F12 mirror the toolbar. Each branch exits so that one key
    ''' triggers only one action.
    ''' </summary>
    Private Sub Frm_locationcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If

        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If

        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If

        If e.KeyCode = Keys.F2 Then
            SaveData()
            Exit Sub
        End If

        If e.KeyCode = Keys.F3 Then
            DeleteData()
            Exit Sub
        End If

        If e.KeyCode = Keys.F4 Then
            ClearText()
            Exit Sub
        End If

        If e.KeyCode = Keys.F5 Then
            PrintData("P")
            Exit Sub
        End If

        If e.KeyCode = Keys.F6 Then
            PrintData("D")
            Exit Sub
        End If

        If e.KeyCode = Keys.F9 Then
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Keys.F12 Then
            ' The Add or Edit mode lives in the caption text. Changing it here changes what
            ' SaveData does next.
            Me.Text = SwitchMode(Me.Text)
            Exit Sub
        End If

        ' Ctrl+L opens the language editor, except when myVersion is "SS". The form name goes to
        ' the editor through the shared myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then

            If myVersion = "SS" Then Exit Sub

            myFormParameterStrA = Me.Name

            Dim demoForm As New Frm_language

            If myFormSize = "ORG" Then
                demoForm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                demoForm.StartPosition = FormStartPosition.CenterScreen
            End If
            demoForm.ShowDialog()
            demoForm.Dispose()

            Exit Sub

        End If

    End Sub

    Private Sub Frm_locationcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks the Enter character as handled. KeyDown already turned Enter into a Tab, so this
        ' keeps the character from reaching the focused control.
        If e.KeyChar = Chr(13) Then e.Handled = True

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets to Add mode with empty fields and puts focus on the code box. The next Save therefore
    ''' inserts unless a lookup switches to Edit.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtLocationcode.Text = ""
        TxtLocationdes.Text = ""
        TxtLocationcode.Focus()
    End Sub

    ''' <summary>
    ''' Fills the search grid with the Locationcode table's columns, using a filter value that is
    ''' not expected to match any row. The grid starts empty but has the columns that AdditemFHD and
    ''' EdititemFHD write into.
    ''' </summary>
    Private Sub SetTempSeek()

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mSQLstr As String = ""
        Dim tmpDataSet As DataSet
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQLstr = "Select * from Locationcode Where Locationcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLstr, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQLstr, myConn)
            End Select

            tmpDataSet = New DataSet
            myAdapter.Fill(tmpDataSet, "Locationcode")
            GridControlSeekLocationcode.DataSource = tmpDataSet.Tables("Locationcode")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try


    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Both permissions denied means Save does nothing. Otherwise the mode read from the caption
    ''' picks insert ("A") or update.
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
    ''' Needs add permission and a non-blank code. The duplicate check and the insert run inside one
    ''' ReadCommitted transaction on the same command object.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub

        If Trim(TxtLocationcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSQLstr = "Select * From  Locationcode Where Locationcode=" & SqlParam(0)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                mySqldr = .ExecuteReader
            End With

            ' An existing row with the same code stops the insert. The reader and connection are
            ' closed before leaving. The transaction is never committed, and Finally closes the
            ' connection again.
            With mySqldr
                .Read()
                If .HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End With

            ' The reader must be closed before the same connection runs the insert.
            mySqldr.Close()

            mSQLstr = "Insert Into Locationcode (Locationcode,Locationdes) "
            mSQLstr = mSQLstr & "Values (" & SqlParam(0) & ","
            mSQLstr = mSQLstr & SqlParam(1) & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                .Parameters.AddWithValue("@p1", TxtLocationdes.Text)
                .ExecuteNonQuery()
            End With
            ' The grid row is added before Commit. If Commit throws, the catch rolls back, but the
            ' grid row has already been added.
            AdditemFHD()
            myTr.Commit()

            myConn.Close()

            ' myClearText decides whether the form resets after a successful save or keeps the
            ' entered values.
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback is wrapped in its own Try, so a failed rollback does not hide the original
            ' error that was already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Needs edit permission and a non-blank code. It confirms the code still exists, then updates
    ''' only the description, because the code is the key in the WHERE clause.
    ''' </summary>
    Private Sub EditData()

        If mCanedit = "N" Then Exit Sub

        If Trim(TxtLocationcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSQLstr = "Select * From  Locationcode Where Locationcode=" & SqlParam(0)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                ' A code deleted since it was loaded ends here. The Exit Sub still runs Finally,
                ' which resets the caption to Add mode.
                If .HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End With

            mySqldr.Close()

            ' Description is p0 and code is p1. The parameters below are added in that same order
            ' so that OleDb's positional "?" markers bind correctly.
            mSQLstr = "Update Locationcode Set "
            mSQLstr = mSQLstr & "Locationdes=" & SqlParam(0) & " "
            mSQLstr = mSQLstr & "Where Locationcode=" & SqlParam(1) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationdes.Text)
                .Parameters.AddWithValue("@p1", TxtLocationcode.Text)
                .ExecuteNonQuery()
            End With
            EdititemFHD()
            myTr.Commit()

            myConn.Close()

            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Every edit attempt (saved, not found or failed) returns the form to Add mode. A
            ' second Save then inserts unless the code is looked up again.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' FHD only. Adds a new grid row and fills code and description. The second AddNewRow ends that
    ''' row, and deleting the focused row discards the empty row the second call created, which
    ''' leaves one filled row.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub

        Me.GridViewSeekLocationcode.AddNewRow()
        Me.GridViewSeekLocationcode.SetFocusedRowCellValue(Me.GridViewSeekLocationcode.Columns("Locationcode"), TxtLocationcode.Text)
        Me.GridViewSeekLocationcode.SetFocusedRowCellValue(Me.GridViewSeekLocationcode.Columns("Locationdes"), TxtLocationdes.Text)
        Me.GridViewSeekLocationcode.AddNewRow()
        Me.GridViewSeekLocationcode.DeleteRow(Me.GridViewSeekLocationcode.FocusedRowHandle)

    End Sub

    ''' <summary>
    ''' FHD only. Updates the description of every grid row whose code equals the edited code. If
    ''' the grid is empty, it adds the row the same way AdditemFHD does. A non-empty grid without
    ''' that code gets no new row.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim i As Integer

        If myFormSize = "ORG" Then Exit Sub

        For i = 0 To GridViewSeekLocationcode.RowCount - 1
            If Me.GridViewSeekLocationcode.GetRowCellValue(i, Me.GridViewSeekLocationcode.Columns("Locationcode")) = TxtLocationcode.Text Then
                Me.GridViewSeekLocationcode.SetRowCellValue(i, Me.GridViewSeekLocationcode.Columns("Locationdes"), TxtLocationdes.Text)
            End If
        Next

        If Me.GridViewSeekLocationcode.RowCount = 0 Then
            Me.GridViewSeekLocationcode.AddNewRow()
            Me.GridViewSeekLocationcode.SetFocusedRowCellValue(Me.GridViewSeekLocationcode.Columns("Locationcode"), TxtLocationcode.Text)
            Me.GridViewSeekLocationcode.SetFocusedRowCellValue(Me.GridViewSeekLocationcode.Columns("Locationdes"), TxtLocationdes.Text)
            Me.GridViewSeekLocationcode.AddNewRow()
            Me.GridViewSeekLocationcode.DeleteRow(Me.GridViewSeekLocationcode.FocusedRowHandle)
        End If

    End Sub

    ''' <summary>
    ''' FHD only. Removes the first grid row whose code matches and stops, since deleting shifts the
    ''' indexes of the rows after it.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If myFormSize = "ORG" Then Exit Sub

        For i = 0 To GridViewSeekLocationcode.RowCount - 1
            If Me.GridViewSeekLocationcode.GetRowCellValue(i, Me.GridViewSeekLocationcode.Columns("Locationcode")) = TxtLocationcode.Text Then
                Me.GridViewSeekLocationcode.DeleteRow(i)
                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Needs delete permission and a non-blank code. After confirming the code exists, it deletes
    ''' the Locationcode row and every Stcard and Stcoderemain row with that code, all in one
    ''' transaction. A failure in any delete rolls back all three.
    ''' </summary>
    Private Sub DeleteData()

        If mCandelete = "N" Then Exit Sub

        If Trim(TxtLocationcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSQLstr = "Select * From  Locationcode Where Locationcode=" & SqlParam(0)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                If .HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End With

            mySqldr.Close()

            mSQLstr = "Delete From Locationcode "
            mSQLstr = mSQLstr & "Where Locationcode=" & SqlParam(0)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                .ExecuteNonQuery()
            End With

            mSQLstr = "Delete From Stcard "
            mSQLstr = mSQLstr & "Where Locationcode=" & SqlParam(0) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                .ExecuteNonQuery()
            End With

            mSQLstr = "Delete From Stcoderemain "
            mSQLstr = mSQLstr & "Where Locationcode=" & SqlParam(0) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", TxtLocationcode.Text)
                .ExecuteNonQuery()
            End With

            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()
            ' Unlike add and edit, the form always resets after a delete, whatever myClearText
            ' says.
            ClearText()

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
    ''' Leaving a non-empty code box loads that code. If the code is found, the form switches to
    ''' Edit mode. If not, Add mode and the typed text stay.
    ''' </summary>
    Private Sub TxtLocationcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtLocationcode.Leave
        If TxtLocationcode.Text.Length > 0 Then ShowLocationcode(TxtLocationcode.Text)
    End Sub

    ''' <summary>
    ''' The seek dialog hands its choice back through the shared myFormParameterStrA. A blank value
    ''' means nothing is loaded.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim demoForm As New Frm_seeklocationcode

        If myFormSize = "ORG" Then
            demoForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            demoForm.StartPosition = FormStartPosition.CenterScreen
        End If

        demoForm.ShowDialog(Me)
        demoForm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowLocationcode(myFormParameterStrA)
        End If

    End Sub

    ''' <summary>
    ''' Looks up one code. When it exists, it switches the caption to Edit and fills both boxes from
    ''' the row. When none exists, the fields and mode are left untouched. For example, typing a new
    ''' code "W9" and tabbing out keeps Add mode, so Save inserts "W9".
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSQLstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQLstr = "Select * From Locationcode Where Locationcode=" & SqlParam(0)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@p0", SeekCode)
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                If .HasRows = True Then
                    Me.Text = SetMode(mFormtext, "Edit")
                    TxtLocationcode.Text = .Item("Locationcode")
                    TxtLocationdes.Text = .Item("Locationdes")
                End If
            End With
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' "P" previews the report and needs print permission. Any other value opens the designer and
    ''' needs design permission.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection

            Case 1
                myConn = New System.Data.SqlClient.SqlConnection

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        Dim tmpDataSet As DataSet
        Dim report As New StiReport

        Dim strRptPath As String = myReportPath & "\Rep_locationcode.mrt"
        Dim mSQLstr As String = ""

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Loads every location ordered by code into a table named Locationcode. The whole
            ' DataSet is then registered with the report.
            mSQLstr = "Select * From Locationcode Order By Locationcode"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLstr, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQLstr, myConn)
            End Select

            tmpDataSet = New DataSet
            myAdapter.Fill(tmpDataSet, "Locationcode")

            ' An empty table stops only preview. Design still opens, so the layout can be edited
            ' with no data.
            If mChkprintdata = "P" Then
                If tmpDataSet.Tables("Locationcode").Rows.Count = 0 Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The template is loaded and compiled before its Companyname and Printname variables
            ' are set and the data is registered.
            report.ScriptLanguage = StiReportLanguageType.VB
            report.Load(strRptPath)
            report.Compile()

            report("Companyname") = myCompanyName
            report("Printname") = myUserName

            report.RegData(tmpDataSet)

            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSeekLocationcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekLocationcode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Searches codes and descriptions for the text in TxtSeekLocationcode and replaces the grid
    ''' contents with the matches, ordered by code.
    ''' </summary>
    Private Sub SeekDataFHD()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim tmpDataSet As DataSet
        Dim mSQLstr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQLstr = "Select * From Locationcode Where Locationcode Like " & SqlParam(0) & " or Locationdes Like " & SqlParam(1)
            mSQLstr = mSQLstr & " Order by Locationcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLstr, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSQLstr, myConn)
            End Select

            ' The same text is wrapped in "%" for both parameters: "A1" becomes "%A1%" and matches
            ' any code or description containing A1. An empty box becomes "%%", which matches
            ' every row whose code or description is not null.
            myAdapter.SelectCommand.Parameters.AddWithValue("@p0", "%" & TxtSeekLocationcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@p1", "%" & TxtSeekLocationcode.Text & "%")

            tmpDataSet = New DataSet
            myAdapter.Fill(tmpDataSet, "Locationcode")
            GridControlSeekLocationcode.DataSource = tmpDataSet.Tables("Locationcode")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Clicking the grid loads the focused row's code through ShowLocationcode, which puts the form
    ''' into Edit mode. An empty grid is skipped.
    ''' </summary>
    Private Sub GridViewSeekLocationcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekLocationcode.Click
        If GridViewSeekLocationcode.RowCount > 0 Then ShowLocationcode(Me.GridViewSeekLocationcode.GetFocusedRowCellValue("Locationcode"))
    End Sub

    ''' <summary>
    ''' Clears only the search text. The grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(sender As Object, e As EventArgs) Handles BtnCleartext.Click
        TxtSeekLocationcode.Text = ""
    End Sub
End Class
