''' <summary>
''' Maintains the Roundcode table, where each round code has a begin and an end value, through add,
''' edit, delete, lookup and report actions on one form. Load applies the language file, reads this
''' user's permission row, sizes the form and resets the entry fields. The current mode (Add or
''' Edit) is carried in the form title and later read back by SaveData. Every database action builds
''' a new connection and command for the provider chosen by myDatabasetype, and shares the
''' module-level myConn, myCmd, myAdapter, mySqldr and myTr objects. In the FHD layout, a side grid
''' mirrors each saved change so it does not have to be queried again.
''' </summary>
Public Class Frm_roundcode
    ''' <summary>
    ''' Permission flags default to "Y", so each action stays allowed unless CleckPermission finds a
    ''' Permission row whose column holds "N".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts shown in dialogs; SetLanguage replaces any of them that has a MSG
    ''' entry in the language file, and mErrorMsg is always shown with the exception text appended.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_roundcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' CreateLanguageFileNoGrid runs before SetLanguage, and mFormtext is captured only after
        ' it, so a FRM entry can rename the form and the translated title becomes the base that
        ' SetMode adds the mode to.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text

        CleckPermission()
        Formsizemode()

        ClearText()

    End Sub
    Private Sub Formsizemode()

        ' Only the exact values "ORG" and "FHD" change the layout; any other value leaves the
        ' designer size and the FHD tab as they are.
        If myFormSize = "ORG" Then

            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False

        End If

        If myFormSize = "FHD" Then

            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            SetLanguageFHD()

            ' Fills the FHD grid once at startup so its columns exist before AdditemFHD,
            ' EdititemFHD or DeleteitemFHD write into it by column name.
            SetTempSeek()

        End If

    End Sub

    Private Sub SetLanguage()

        ' The file is looked up by form name under the Language folder next to the executable; if
        ' it is missing, the designer texts and the default messages stay in use.
        Dim mFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not System.IO.File.Exists(mFile) Then
            Return
        End If

        Dim mReader As System.IO.StreamReader = System.IO.File.OpenText(mFile)

        Try

            Dim mRec As String = mReader.ReadLine
            Dim ArrRec() As String
            Dim mType As String

            Do While Not mRec Is Nothing

                ' Each line is a comma-separated record whose first field is a type tag; the whole
                ' split array is passed on, so helpers read the remaining fields by position.
                ArrRec = Split(mRec, ",")
                mType = Trim(ArrRec(0))

                ' The standard layout handles only these tags plus FRM, TST/TSP and MSG; RBT, CMB
                ' and GRD records are applied only by SetLanguageFHD.
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" _
                    Or mType = "GRB" Or mType = "TAB" Then

                    ShowLangText(Me, TabControl, ToolTip, ArrRec)

                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, ArrRec)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, ArrRec)
                End If
                ' For MSG records the second field selects which message variable is overwritten,
                ' for example a line starting "MSG,DEL" replaces mDeleteMsg; unknown keys are
                ' ignored.
                If mType = "MSG" Then

                    If ArrRec(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If
                    If ArrRec(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(ArrRec(1), ArrRec)
                    End If

                End If

                mRec = mReader.ReadLine
                ' Reading stops at the first blank line as well as at the end of the file, because
                ' ReadLine then returns Nothing and VB's Trim of Nothing yields an empty string;
                ' later lines after a blank one are never applied.
                If Trim(mRec).Length = 0 Then Exit Do

            Loop

            mReader.Close()

        Finally
            If Not mReader Is Nothing Then
                mReader.Dispose()
            End If
        End Try

    End Sub

    Private Sub SetLanguageFHD()

        Dim mElement As String = ""
        Dim mCount As Integer = 0
        Dim mRec As String
        Dim ArrRec() As String
        Dim mType As String

        ' Uses a separate file with an FHD suffix, so the large layout can carry its own texts and
        ' grid captions.
        Dim mFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If Not System.IO.File.Exists(mFile) Then
            Return
        End If

        Dim mReader As System.IO.StreamReader = System.IO.File.OpenText(mFile)

        Try

            mRec = mReader.ReadLine

            Do While Not mRec Is Nothing

                ArrRec = Split(mRec, ",")
                mType = Trim(ArrRec(0))

                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" _
                    Or mType = "GRB" Or mType = "TAB" Then

                    ShowLangText(Me, TabControlFHD, ToolTip, ArrRec)

                End If
                ' Radio buttons and combo items are translated within TabControlFHD only, because
                ' these controls exist only in the large layout.
                If mType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, ArrRec)
                End If
                If mType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, ArrRec)
                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, ArrRec)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, ArrRec)
                End If
                ' GRD records set captions on the seek grid's view.
                If mType = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekroundcode, ArrRec)
                End If

                mRec = mReader.ReadLine
                If Trim(mRec).Length = 0 Then Exit Do

            Loop

            mReader.Close()

        Finally
            If Not mReader Is Nothing Then
                mReader.Dispose()
            End If
        End Try

    End Sub

    Private Sub CleckPermission()

        ' Provider choice: 0 is OleDb, 1 is SqlClient, 2 is MySQL; this same switch repeats before
        ' every database action in the form.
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

        Dim mCommandStr As String = ""
        Dim mFormName = Me.Name

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Placeholders come from SqlParam, so the text reads "?" for OleDb and
            ' "@Usercode"/"@Formname" for the others; the parameters must be added in this same
            ' order because OleDb binds them by position.
            mCommandStr = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            mCommandStr = mCommandStr & "And Formname=" & SqlParam("Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                AddSqlParam(myCmd, "Usercode", myUserCode)
                AddSqlParam(myCmd, "Formname", mFormName)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read; if there is no row, HasRows is False and every
            ' flag keeps its "Y" default.
            mySqldr.Read()

            If mySqldr.HasRows = True Then

                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled while either add or edit is allowed, because SaveData decides
                ' between the two only when it runs.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is posted with BeginInvoke instead of called directly, so it runs after
                ' the Load event has finished and the form closes right after opening.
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
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to Add mode with an empty code and both time boxes set to the current time
    ''' from Timenow, then puts the cursor in the code box.
    ''' </summary>
    Private Sub ClearText()

        Me.Text = SetMode(mFormtext, "Add")

        TxtRoundcode.Text = ""
        ' Both fields start at the same time, so the user normally edits at least one before
        ' saving.
        TxtRoundbegin.Text = Timenow()
        TxtRoundend.Text = Timenow()

        TxtRoundcode.Focus()

    End Sub

    Private Sub SetTempSeek()

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim aDataset As DataSet
        Dim mSelectcmd As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The filter uses a fixed code value, so the grid receives the Roundcode columns,
            ' usually with no rows, until the user runs a search.
            mSelectcmd = "Select * from Roundcode Where Roundcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelectcmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelectcmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelectcmd, myConn)
            End Select

            aDataset = New DataSet

            ' The table name "Roundcode" is used as the DataSet key here and in SeekDataFHD and
            ' PrintData.
            myAdapter.Fill(aDataset, "Roundcode")
            GridControlSeekroundcode.DataSource = aDataset.Tables("Roundcode")

            myConn.Close()

            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: Enter and Down move focus forward, Up moves it back, F2 saves, F3
    ''' deletes, F4 clears, F5 prints, F6 opens the designer, F9 closes and F12 switches the mode in
    ''' the title.
    ''' </summary>
    Private Sub Frm_roundcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' In SendKeys syntax "+" means Shift, so this sends Shift+Tab.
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

        ElseIf (e.Control And e.KeyCode = Keys.L) Then

            ' Ctrl+L opens the language editor unless myVersion is "SS"; the form name travels
            ' through the shared myFormParameterStrA variable.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FormLanguage As New Frm_language

                If myFormSize = "ORG" Then
                    FormLanguage.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    FormLanguage.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                End If

                FormLanguage.ShowDialog()
                FormLanguage.Dispose()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled so it does not reach the focused control after KeyDown
    ''' has already turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_roundcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' The add/edit choice comes from the mode stored in the title: "A" goes to AddData, and
    ''' anything else goes to EditData.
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
    ''' Runs the duplicate check and the insert in one ReadCommitted transaction; a blank code, an
    ''' answer of No, or an existing code stops before anything is written.
    ''' </summary>
    Private Sub AddData()

        If mCanadd = "N" Then Exit Sub
        If Trim(TxtRoundcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Both confirmation dialogs use YesNo buttons, so only an explicit No cancels.
        If MessageBox.Show(mAddMsg, "Message", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No _
        Then Exit Sub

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
        Dim mCommandStr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
                ' The transaction is stored in myTr so the catch block below can roll it back.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            ' Check Duplicate
            mCommandStr = "Select * From  Roundcode Where Roundcode=" & SqlParam("Roundcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' An Exit Sub inside Try still runs Finally, so after a duplicate the title is reset
            ' to Add mode and the connection is closed again.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' For OleDb the values are bound in the order they are added below, which matches the
            ' column order Roundcode, Roundbegin, Roundend in this statement.
            mCommandStr = "Insert Into Roundcode (Roundcode,Roundbegin,Roundend) "
            mCommandStr = mCommandStr & "Values (" & SqlParam("Roundcode") & ","
            mCommandStr = mCommandStr & SqlParam("Roundbegin") & ","
            mCommandStr = mCommandStr & SqlParam("Roundend") & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
                AddSqlParam(myCmd, "Roundbegin", TxtRoundbegin.Text)
                AddSqlParam(myCmd, "Roundend", TxtRoundend.Text)
                .ExecuteNonQuery()
            End With

            ' The grid is updated before Commit and inside the Try, so an exception from the grid
            ' also rolls back the insert.
            AdditemFHD()
            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                ClearText()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try with an empty Catch, so a failing rollback cannot replace
            ' the error message already shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' After every outcome, whether success, failure or duplicate, the title returns to Add
            ' mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Updates the begin and end values of an existing code inside a transaction; the code itself
    ''' is the key and is never changed here.
    ''' </summary>
    Private Sub EditData()

        If mCanedit = "N" Then Exit Sub
        If Trim(TxtRoundcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No _
        Then Exit Sub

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
        Dim mCommandStr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            mCommandStr = "Select * From  Roundcode Where Roundcode=" & SqlParam("Roundcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' When the code no longer exists, the form drops back to Add mode, so the next F2
            ' inserts the code instead of updating it.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Me.Text = SetMode(mFormtext, "Add")
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' For an example code R1, the statement sets Roundbegin and Roundend where Roundcode
            ' equals R1.
            mCommandStr = "Update Roundcode Set "
            mCommandStr = mCommandStr & "Roundbegin=" & SqlParam("Roundbegin") & ","
            mCommandStr = mCommandStr & "Roundend=" & SqlParam("Roundend") & " "
            mCommandStr = mCommandStr & "Where Roundcode=" & SqlParam("Roundcode") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Parameters are added in the order Roundbegin, Roundend, Roundcode so that
                ' OleDb's positional "?" placeholders line up with the SET values and then the
                ' WHERE key.
                AddSqlParam(myCmd, "Roundbegin", TxtRoundbegin.Text)
                AddSqlParam(myCmd, "Roundend", TxtRoundend.Text)
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
                .ExecuteNonQuery()
            End With

            EdititemFHD()
            myTr.Commit()
            myConn.Close()

            ' With myClearText other than "Y", the fields and the Edit mode stay, because this
            ' Finally does not reset the title as AddData's does.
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
    ''' Mirrors a saved insert into the FHD grid; in the ORG layout the grid is not in use, so
    ''' nothing happens.
    ''' </summary>
    Private Sub AdditemFHD()

        If myFormSize = "ORG" Then Exit Sub

        GridViewSeekroundcode.AddNewRow()

        GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundcode"), TxtRoundcode.Text)
        GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundbegin"), TxtRoundbegin.Text)
        GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundend"), TxtRoundend.Text)

        ' A second AddNewRow moves focus to a fresh new row, which keeps the values just set in
        ' the first one; DeleteRow then removes that blank focused row.
        GridViewSeekroundcode.AddNewRow()

        GridViewSeekroundcode.DeleteRow(GridViewSeekroundcode.FocusedRowHandle)

    End Sub
    ''' <summary>
    ''' Writes the new begin and end values into every grid row whose code equals the edited code.
    ''' </summary>
    Private Sub EdititemFHD()

        If myFormSize = "ORG" Then Exit Sub

        For i = 0 To GridViewSeekroundcode.RowCount - 1
            If GridViewSeekroundcode.GetRowCellValue(i, GridViewSeekroundcode.Columns("Roundcode")) = TxtRoundcode.Text Then
                GridViewSeekroundcode.SetRowCellValue(i, GridViewSeekroundcode.Columns("Roundbegin"), TxtRoundbegin.Text)
                GridViewSeekroundcode.SetRowCellValue(i, GridViewSeekroundcode.Columns("Roundend"), TxtRoundend.Text)
            End If
        Next i

        ' When the grid is empty, the edited record is appended with the same add-then-discard
        ' sequence as AdditemFHD; when the grid has rows but none match, nothing is added.
        If GridViewSeekroundcode.RowCount = 0 Then
            GridViewSeekroundcode.AddNewRow()
            GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundcode"), TxtRoundcode.Text)
            GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundbegin"), TxtRoundbegin.Text)
            GridViewSeekroundcode.SetFocusedRowCellValue(GridViewSeekroundcode.Columns("Roundend"), TxtRoundend.Text)

            GridViewSeekroundcode.AddNewRow()

            GridViewSeekroundcode.DeleteRow(GridViewSeekroundcode.FocusedRowHandle)
        End If

    End Sub
    ''' <summary>
    ''' Removes the grid row for the code that was just deleted from the database.
    ''' </summary>
    Private Sub DeleteitemFHD()

        If myFormSize = "ORG" Then Exit Sub

        For i = 0 To GridViewSeekroundcode.RowCount - 1
            If GridViewSeekroundcode.GetRowCellValue(i, GridViewSeekroundcode.Columns("Roundcode")) = TxtRoundcode.Text Then
                GridViewSeekroundcode.DeleteRow(i)
                ' Only the first match is removed, and the loop stops because deleting a row
                ' shifts the indexes of the rows after it.
                Exit Sub
            End If
        Next


    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Deletes by code after confirming that the row exists; the check, the delete and the grid
    ''' update share one transaction, and success always clears the fields.
    ''' </summary>
    Private Sub DeleteData()

        If mCandelete = "N" Then Exit Sub
        If Trim(TxtRoundcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No _
        Then Exit Sub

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
        Dim mCommandStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            mCommandStr = "Select * From  Roundcode Where Roundcode=" & SqlParam("Roundcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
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
            End If

            mCommandStr = "Delete From Roundcode "
            mCommandStr = mCommandStr & "Where Roundcode=" & SqlParam("Roundcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam(myCmd, "Roundcode", TxtRoundcode.Text)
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
            Me.Text = SetMode(mFormtext, "Add")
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
    ''' "P" previews the report and is blocked by mCanprint; any other value opens the report
    ''' designer and is blocked by mCandesign.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim aDataset As DataSet
        Dim aReport As New Stimulsoft.Report.StiReport
        Dim ReportPath As String = myReportPath & "\Rep_roundcode.mrt"
        Dim mSelectcmd As String = ""

        Try

            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mSelectcmd = "Select * From Roundcode Order By Roundcode"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelectcmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelectcmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelectcmd, myConn)
            End Select

            aDataset = New DataSet

            myAdapter.Fill(aDataset, "Roundcode")

            ' An empty table stops only the preview; the designer still opens with no rows, so a
            ' layout can be edited before any data exists.
            If mChkprintdata = "P" Then
                If aDataset.Tables("Roundcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The script language is set before Load and Compile, and the parameters are set after
            ' Compile, because the compiled report is what receives the Companyname and Printname
            ' values.
            aReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

            aReport.Load(ReportPath)
            aReport.Compile()

            aReport("Companyname") = myCompanyName
            aReport("Printname") = myUserName

            aReport.RegData(aDataset)

            ' Both the preview and the designer get the whole table in code order registered as
            ' the data source.
            If mChkprintdata = "P" Then
                aReport.Show()
            Else
                aReport.Design()
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Leaving the code box with any text loads that code if it exists, which switches the form
    ''' into Edit mode; an unknown code leaves the fields and the mode unchanged.
    ''' </summary>
    Private Sub TxtRoundcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoundcode.Leave

        If TxtRoundcode.Text.Length > 0 Then
            ShowRoundcode(TxtRoundcode.Text)
        End If
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim FormSeek As New Frm_seekroundcode()

        If myFormSize = "ORG" Then
            FormSeek.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            FormSeek.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        End If

        ' The seek form is shown as a modal dialog and hands back its choice through the shared
        ' myFormParameterStrA variable.
        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()

        ' A non-blank value after the dialog closes is loaded as the current record.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRoundcode(myFormParameterStrA)

        End If

    End Sub
    ''' <summary>
    ''' Loads one record by exact code into the entry fields and sets the title to Edit; if no row
    ''' is found, the form is left exactly as it was.
    ''' </summary>
    Private Sub ShowRoundcode(ByVal SeekCode As String)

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
        Dim mCommandStr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mCommandStr = "Select * From Roundcode Where Roundcode=" & SqlParam("Roundcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCommandStr
                .Connection = myConn
                AddSqlParam(myCmd, "Roundcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' Only the first row is read, since the code is looked up by exact value.
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtRoundcode.Text = mySqldr.Item("Roundcode")
                TxtRoundbegin.Text = mySqldr.Item("Roundbegin")
                TxtRoundend.Text = mySqldr.Item("Roundend")
            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub BtnSeekroundcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekroundcode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Runs a contains search on the code for the FHD grid and replaces the grid's data source with
    ''' the result, sorted by code.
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

        Dim aDataset As DataSet
        Dim mSelectcmd As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mSelectcmd = "Select * From Roundcode Where Roundcode Like " & SqlParam("Seekcode") & " "
            mSelectcmd = mSelectcmd & " Order by Roundcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelectcmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelectcmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelectcmd, myConn)
            End Select

            ' The search text is wrapped in "%", so typing "A1" matches any code containing A1,
            ' and an empty box gives "%%", which lists every row.
            AddSqlParam(myAdapter.SelectCommand, "Seekcode", "%" & TxtSeekroundcode.Text & "%")

            aDataset = New DataSet

            myAdapter.Fill(aDataset, "Roundcode")
            GridControlSeekroundcode.DataSource = aDataset.Tables("Roundcode")

            myConn.Close()

            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Clicking the grid loads the focused row's code through ShowRoundcode, which puts the form
    ''' into Edit mode for that record.
    ''' </summary>
    Private Sub GridViewSeekroundcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekroundcode.Click
        If GridViewSeekroundcode.RowCount > 0 Then
            ShowRoundcode(GridViewSeekroundcode.GetFocusedRowCellValue("Roundcode"))
        End If
    End Sub

    ''' <summary>
    ''' Empties only the search box; the grid keeps its last result until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekroundcode.Text = ""
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Adds a parameter through the IDbCommand interface so one routine serves all three providers;
    ''' the name always gets "@", which OleDb ignores because it binds by the order parameters are
    ''' added.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As Object)
        Dim mDbCommand As IDbCommand = CType(mCommand, IDbCommand)
        Dim mParam As IDbDataParameter = mDbCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        mDbCommand.Parameters.Add(mParam)
    End Sub
End Class
