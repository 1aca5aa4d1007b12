''' <summary>
''' Maintains stock group code records (code, description, sale account and buy account) in the
''' Stgroupcode table through one form that switches between add and edit mode by the tag SetMode
''' writes into the window title. On load it applies language files, reads the user's Permission row
''' to disable toolbar actions, sizes the form and clears it; in FHD size it also binds a search
''' grid that is kept in step with each insert, update and delete. Every database step puts a new
''' connection and command of the provider picked by myDatabasetype into shared variables, opens
''' them with myStrConn and closes them again, while SqlParam supplies matching placeholders.
''' Records load when the code box is left, when the seek dialog returns a code, or when a grid row
''' is clicked.
''' </summary>
Public Class Frm_stgroupcode
    ''' <summary>
    ''' Permission flags default to "Y" and are only compared against "N" later, so a user with no
    ''' Permission row, or with any value other than "N", keeps full access.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts; SetLanguage replaces each one when the language file has a matching
    ''' MSG line, so every dialog below shows whichever text was loaded last.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้ออมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Order matters: the language file is created before SetLanguage reads it, mFormtext is
    ''' captured only after SetLanguage has run so any title it set becomes the base for SetMode,
    ''' and permissions are checked before ClearText puts the form into add mode.
    ''' </summary>
    Private Sub Frm_stgroupcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" are handled; any other value leaves the designer size and the FHD
        ' tab control untouched, and then the search grid is never bound.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True

            ' FHD layout gets its own language file and an initial grid binding, because the
            ' search grid only exists on TabControlFHD.
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()

        ' The language file is looked up as Language\<form name>.ns under the startup folder; if
        ' it is missing, the designer texts and the default messages above stay in place.
        Dim TextFile1 As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(TextFile1) = False Then

        Else
            Using objReader1 As System.IO.StreamReader = System.IO.File.OpenText(TextFile1)
                Dim sLine1 As String = ""
                Dim arrText() As String
                Dim ChkType As String = ""

                sLine1 = objReader1.ReadLine()
                Do Until sLine1 Is Nothing
                    ' Each line is comma-split, and the first field picks the helper that applies
                    ' it, for example "LAB,..." goes to ShowLangText and "MSG,ADD,..." replaces
                    ' mAddMsg.
                    arrText = Split(sLine1, ",")
                    ChkType = Trim(arrText(0))
                    If ChkType = "LAB" Or ChkType = "BTN" Or ChkType = "CHB" Or ChkType = "TOT" Or ChkType = "GRB" Or ChkType = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, arrText)
                    End If
                    If ChkType = "RBT" Then
                        Call ShowLangRadio(Me, TabControl, arrText)
                    End If
                    If ChkType = "CMB" Then
                        Call ShowLangCombo(Me, TabControl, arrText)
                    End If
                    If ChkType = "FRM" Then
                        Call ShowLangForm(Me, arrText)
                    End If
                    If ChkType = "TST" Or ChkType = "TSP" Then
                        Call ShowLangToolStrip(Me, arrText)
                    End If

                    If ChkType = "MSG" Then
                        ' A MSG line must carry a second field naming the message; one with only a
                        ' type field would fail on arrText(1).
                        If arrText(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                        If arrText(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(arrText(1), arrText)
                        End If
                    End If

                    sLine1 = objReader1.ReadLine()
                    ' Reading stops at the first blank line, so later lines are ignored; at end of
                    ' file ReadLine gives Nothing, which VB's Trim turns into an empty string, so
                    ' this same test ends the loop.
                    If Trim(sLine1).Length = 0 Then
                        Exit Do
                    End If
                Loop
                objReader1.Close()
            End Using
        End If
    End Sub
    Private Sub SetLanguageFHD()
        Dim mChkType1 As String
        ' The FHD variant reads <form name>FHD.ns, applies texts to TabControlFHD instead of
        ' TabControl, and also accepts GRD lines for the search grid's column captions; unlike
        ' SetLanguage it does not handle MSG lines.
        Dim mTextLangFileFHD As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If System.IO.File.Exists(mTextLangFileFHD) = False Then

        Else
            Using FileReaderFHD As System.IO.StreamReader = System.IO.File.OpenText(mTextLangFileFHD)
                Dim sLineFHD1 As String
                Dim ArraylineFHD1() As String
                sLineFHD1 = FileReaderFHD.ReadLine

                Do Until sLineFHD1 Is Nothing 'Loop

                    ArraylineFHD1 = Split(sLineFHD1, ",")
                    mChkType1 = Trim(ArraylineFHD1(0))

                    'Label,Button,CheckBox,Total,GroupBox , Tab
                    If mChkType1 = "LAB" Or mChkType1 = "BTN" Or mChkType1 = "CHB" Or mChkType1 = "TOT" Or mChkType1 = "GRB" Or mChkType1 = "TAB" Then
                        Call ShowLangText(Me, TabControlFHD, ToolTip, ArraylineFHD1)
                    End If
                    If mChkType1 = "RBT" Then
                        Call ShowLangRadio(Me, TabControlFHD, ArraylineFHD1)
                    End If
                    If mChkType1 = "CMB" Then
                        Call ShowLangCombo(Me, TabControlFHD, ArraylineFHD1)
                    End If
                    If mChkType1 = "FRM" Then
                        Call ShowLangForm(Me, ArraylineFHD1)
                    End If
                    If mChkType1 = "TST" Or mChkType1 = "TSP" Then
                        Call ShowLangToolStrip(Me, ArraylineFHD1)
                    End If
                    If mChkType1 = "GRD" Then
                        Call ShowLangGrid(Me, GridViewSeekstgroupcode, ArraylineFHD1)
                    End If

                    sLineFHD1 = FileReaderFHD.ReadLine
                    If Trim(sLineFHD1).Length = 0 Then
                        Exit Do
                    End If
                Loop

                FileReaderFHD.Close()
            End Using
        End If
    End Sub
    Private Sub CleckPermission()
        ' The provider objects go into the shared connection and command variables; a
        ' myDatabasetype outside 0 to 2 leaves whatever objects they already held.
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
        Dim strCheck As String = ""
        Dim FormName As String
        FormName = Me.Name

        Try
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The query is built with SqlParam placeholders, and the two values are added in the
            ' same order as they appear in the text, which matters for OleDb where "?"
            ' placeholders are matched by position.
            strCheck = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            strCheck = strCheck & "And Formname=" & SqlParam("Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strCheck
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", FormName)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read; if the user has several rows for this form, the
            ' others are ignored.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled while either add or edit is allowed, because SaveData chooses
                ' between the two by mode.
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
                ' The close is queued with BeginInvoke instead of calling Close directly, so it
                ' runs after the Load handler has finished.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            myConn.Close()

        Catch ex As Exception
            ' On failure the permission flags keep their defaults, so the form stays fully usable.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_stgroupcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control by sending Tab, and Up sends Shift+Tab
        ' ("+" is the SendKeys Shift prefix) to move back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        ' Function keys mirror the toolbar: F2 save, F3 delete, F4 clear, F5 print preview, F6
        ' report design, F9 close, F12 toggles the mode text in the title.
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
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Ctrl+L opens the language editor for this form, whose name is passed through
        ' myFormParameterStrA; nothing happens when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmLanguage As New Frm_language
                If myFormSize = "ORG" Then FrmLanguage.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then FrmLanguage.StartPosition = FormStartPosition.CenterScreen
                FrmLanguage.ShowDialog()
                FrmLanguage.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_stgroupcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already turned into Tab in KeyDown; marking its character handled stops it from
        ' also reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' Resetting the title to add mode is what makes the next save go through AddData instead
        ' of EditData.
        Me.Text = SetMode(mFormtext, "Add")
        TxtStgroupcode.Text = ""
        TxtStgroupdes.Text = ""
        TxtSaleacc.Text = ""
        TxtBuyacc.Text = ""
        ' myLinkaccount 0=ไม่ใช้ระบบสมุดบัญชี 1=เรียกใช้จากระบบขายสำเร็จรูปปกติ 2=เรียกใช้จากระบบขายสำเร็จรูปเพื่อการเรียนรู้
        If myLinkaccount = "0" Or myLinkaccount <> "2" Then
            LbSaleacc.Visible = False
            LbBuyacc.Visible = False
            TxtSaleacc.Visible = False
            TxtBuyacc.Visible = False
            BtnSeekSaleacc.Visible = False
            BtnSeekBuyacc.Visible = False
        End If
        TxtStgroupcode.Focus()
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
        Dim strSql As String = ""
        Dim mydataadapter As DataSet

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The filter compares against a fixed literal code, so the grid receives the
            ' Stgroupcode columns and only rows whose code equals that literal, until SeekDataFHD
            ' refills it.
            strSql = "Select * from Stgroupcode Where Stgroupcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select


            mydataadapter = New DataSet
            ' The adapter opens and closes nothing itself here because the connection is already
            ' open; the DataTable is named "Stgroupcode" so the grid binding can look it up by
            ' that name.
            myAdapter.Fill(mydataadapter, "Stgroupcode")

            ' Binding this table gives GridViewSeekstgroupcode the Stgroupcode and Stgroupdes
            ' columns that AdditemFHD, EdititemFHD and DeleteitemFHD address by name.
            GridControlSeekstgroupcode.DataSource = mydataadapter.Tables("Stgroupcode")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    Private Sub SaveData()
        ' Save is refused outright only when both add and edit are denied; the single-right checks
        ' happen inside AddData and EditData.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' The mode is read back from the window title, which ClearText and EditData set to "Add"
        ' and ShowStgroupcode sets to "Edit".
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        ' A code made only of spaces counts as empty and gets the warning instead of a save.
        If Trim(TxtStgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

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

            Dim strSql As String = ""

            Try

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' The duplicate check and the insert run in one ReadCommitted transaction on the
                ' same connection, so both commands must carry myTr.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                'Chk Dup data
                strSql = "Select * From  Stgroupcode Where Stgroupcode=" & SqlParam("Stgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' When the code already exists, the method leaves without committing; the Finally
                ' block closes the connection, and closing it discards the open transaction.
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()

                'สร้างคำสั่ง SQL เพื่อ insert ข้อมูล
                strSql = "Insert Into Stgroupcode (Stgroupcode,Stgroupdes,Saleacc,Buyacc) "
                ' For OleDb this becomes "Values (?,?,?,?)", so the four values below must be
                ' added in exactly this column order.
                strSql = strSql & "Values (" & SqlParam("Stgroupcode") & ","
                strSql = strSql & SqlParam("Stgroupdes") & ","
                strSql = strSql & SqlParam("Saleacc") & ","
                strSql = strSql & SqlParam("Buyacc") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
                    .Parameters.AddWithValue("@Stgroupdes", TxtStgroupdes.Text)
                    .Parameters.AddWithValue("@Saleacc", TxtSaleacc.Text)
                    .Parameters.AddWithValue("@Buyacc", TxtBuyacc.Text)
                    .ExecuteNonQuery()
                End With

                'AddnewrowFHD
                Call AdditemFHD()

                myTr.Commit()

                myConn.Close()
                ' myClearText decides whether the form is emptied after a successful insert;
                ' otherwise the fields stay and the title stays in add mode.
                If myClearText = "Y" Then
                    Call ClearText()
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The rollback has its own empty Catch because myTr may not exist or may already
                ' be finished when the failure happened before or after the transaction.
                Try : myTr.Rollback() : Catch : End Try
            Finally
                myConn.Close()
            End Try

        End If
    End Sub
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtStgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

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

            Dim strSql As String = ""

            Try

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                'Chk data
                strSql = "Select * From  Stgroupcode Where Stgroupcode=" & SqlParam("Stgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                ' Editing needs the row to exist; a code typed in add mode but not yet saved would
                ' have gone through AddData instead.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()


                'สร้างคำสั่ง SQL เพื่อ update ข้อมูล
                strSql = "Update Stgroupcode Set "
                ' The Where placeholder comes last, so the values are added with Stgroupcode last;
                ' with OleDb this reads "Update Stgroupcode Set Stgroupdes=?,Saleacc=?,Buyacc=?
                ' Where Stgroupcode=? " and is bound purely by position.
                strSql = strSql & "Stgroupdes=" & SqlParam("Stgroupdes") & ","
                strSql = strSql & "Saleacc=" & SqlParam("Saleacc") & ","
                strSql = strSql & "Buyacc=" & SqlParam("Buyacc") & " "
                strSql = strSql & "Where Stgroupcode=" & SqlParam("Stgroupcode") & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupdes", TxtStgroupdes.Text)
                    .Parameters.AddWithValue("@Saleacc", TxtSaleacc.Text)
                    .Parameters.AddWithValue("@Buyacc", TxtBuyacc.Text)
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
                    .ExecuteNonQuery()
                End With
                'EdititemFHD
                Call EdititemFHD()
                myTr.Commit()

                myConn.Close()
                If myClearText = "Y" Then
                    Call ClearText()
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try : myTr.Rollback() : Catch : End Try
            Finally
                ' The title returns to add mode after every edit attempt, including not-found and
                ' failed ones, so pressing save again with the same fields goes through AddData,
                ' whose duplicate check then reports the existing code.
                Me.Text = SetMode(mFormtext, "Add")
                myConn.Close()
            End Try

        End If
    End Sub
    Private Sub AdditemFHD()
        ' In ORG size the search grid is hidden and never bound, so it is not touched.
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekstgroupcode.AddNewRow()
        GridViewSeekstgroupcode.SetFocusedRowCellValue(GridViewSeekstgroupcode.Columns("Stgroupcode"), TxtStgroupcode.Text)
        GridViewSeekstgroupcode.SetFocusedRowCellValue(GridViewSeekstgroupcode.Columns("Stgroupdes"), TxtStgroupdes.Text)

        ' Adding a second new row and deleting the focused one leaves the first row filled in and
        ' removes the blank row that was just added.
        GridViewSeekstgroupcode.AddNewRow()
        GridViewSeekstgroupcode.DeleteRow(GridViewSeekstgroupcode.FocusedRowHandle)
    End Sub
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        Dim i As Integer

        ' Every row with the same code gets the new description; only the code and description
        ' columns are kept in the grid, so account changes are not mirrored.
        For i = 0 To GridViewSeekstgroupcode.RowCount - 1
            If GridViewSeekstgroupcode.GetRowCellValue(i, GridViewSeekstgroupcode.Columns("Stgroupcode")) = TxtStgroupcode.Text Then
                GridViewSeekstgroupcode.SetRowCellValue(i, GridViewSeekstgroupcode.Columns("Stgroupdes"), TxtStgroupdes.Text)
            End If
        Next
        ' When the grid is empty, for example before any search has run, the edited record is
        ' added as a new row so it becomes visible.
        If GridViewSeekstgroupcode.RowCount = 0 Then
            GridViewSeekstgroupcode.AddNewRow()
            GridViewSeekstgroupcode.SetFocusedRowCellValue(GridViewSeekstgroupcode.Columns("Stgroupcode"), TxtStgroupcode.Text)
            GridViewSeekstgroupcode.SetFocusedRowCellValue(GridViewSeekstgroupcode.Columns("Stgroupdes"), TxtStgroupdes.Text)

            GridViewSeekstgroupcode.AddNewRow()
            GridViewSeekstgroupcode.DeleteRow(GridViewSeekstgroupcode.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        Dim i As Integer

        For i = 0 To GridViewSeekstgroupcode.RowCount - 1
            ' Only the first matching row is removed, and the loop stops right away because
            ' deleting a row shifts the indexes of the rows after it.
            If GridViewSeekstgroupcode.GetRowCellValue(i, GridViewSeekstgroupcode.Columns("Stgroupcode")) = TxtStgroupcode.Text Then
                GridViewSeekstgroupcode.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    Private Sub DeleteData()
        ' A denied delete returns silently, without any message, the same way the toolbar button
        ' is disabled by CleckPermission.
        If mCandelete = "N" Then
            Exit Sub
        End If
        If Trim(TxtStgroupcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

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

            Dim strSql As String = ""

            Try

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' The existence check, the delete and the grid update share one transaction, so a
                ' missing code never reaches the Delete command.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                'Chk data
                strSql = "Select * From  Stgroupcode Where Stgroupcode=" & SqlParam("Stgroupcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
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


                'สร้างคำสั่ง SQL เพื่อ delete ข้อมูล
                strSql = "Delete From Stgroupcode "
                strSql = strSql & "Where Stgroupcode=" & SqlParam("Stgroupcode")

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stgroupcode", TxtStgroupcode.Text)
                    .ExecuteNonQuery()
                End With

                DeleteitemFHD()

                myTr.Commit()
                myConn.Close()
                ' Unlike add and edit, a successful delete always clears the form, whatever
                ' myClearText holds.
                Call ClearText()

            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try : myTr.Rollback() : Catch : End Try
            Finally
                myConn.Close()
            End Try

        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub TxtStgroupcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtStgroupcode.Leave
        ' Leaving the code box with any text looks the code up; if it exists the form switches to
        ' edit mode, otherwise the typed fields and the current mode stay as they are.
        If TxtStgroupcode.Text.Length > 0 Then
            Call ShowStgroupcode(TxtStgroupcode.Text)
        End If
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' The seek dialog hands its result back through the shared myFormParameterStrA, which is
        ' read after the dialog closes and is disposed.
        Dim SFrm As New Frm_seekstgroupcode

        If myFormSize = "ORG" Then SFrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then SFrm.StartPosition = FormStartPosition.CenterScreen
        SFrm.ShowDialog(Me)
        SFrm.Dispose()
        ' A blank result means nothing was picked, so the current form contents are kept.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowStgroupcode(myFormParameterStrA)
        End If
    End Sub
    Private Sub ShowStgroupcode(ByVal SeekCode As String)
        ' An empty code is rejected before any connection is opened.
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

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

        Dim strCheck As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            strCheck = "Select * From Stgroupcode Where Stgroupcode=" & SqlParam("Stgroupcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strCheck
                .Connection = myConn
                .Parameters.AddWithValue("@Stgroupcode", SeekCode)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Edit mode is set before the fields are filled, so the title reflects a record
                ' that exists in the table.
                Me.Text = SetMode(mFormtext, "Edit")
                ' Each column is assigned straight to a text box; a DBNull value cannot be
                ' converted to the string, so it ends in the Catch message with the fields only
                ' partly filled.
                TxtStgroupcode.Text = mySqldr.Item("Stgroupcode")
                TxtStgroupdes.Text = mySqldr.Item("Stgroupdes")
                TxtSaleacc.Text = mySqldr.Item("Saleacc")
                TxtBuyacc.Text = mySqldr.Item("Buyacc")
            End If

            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' "P" means print preview and needs print rights; any other value means report design and
        ' needs design rights.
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

        Dim mydataset As DataSet
        Dim objrep As New Stimulsoft.Report.StiReport
        ' The report layout is loaded from Rep_stgroupcode.mrt in myReportPath, and the query
        ' below supplies all group codes sorted by code.
        Dim mysupport As String = myReportPath & "\Rep_stgroupcode.mrt"
        Dim strSql As String = ""

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Stgroupcode Order By Stgroupcode"

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select


            mydataset = New DataSet
            myAdapter.Fill(mydataset, "Stgroupcode")

            ' Only preview refuses an empty result; design still opens with an empty table so the
            ' layout can be edited.
            If mChkprintdata = "P" Then
                If mydataset.Tables("Stgroupcode").Rows.Count = 0 Then
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            objrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            objrep.Load(mysupport)
            ' The report is compiled before the Companyname and Printname variables are set, and
            ' the dataset is registered after them, before showing or designing.
            objrep.Compile()
            objrep.Item("Companyname") = myCompanyName
            objrep.Item("Printname") = myUserName
            objrep.RegData(mydataset)
            If mChkprintdata = "P" Then
                objrep.Show()
            Else
                objrep.Design()
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    Private Sub BtnSeekSaleacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekSaleacc.Click
        'myLinkaccount 0=ไม่ใช้ระบบสมุดบัญชี
        'myAccStrConn = "N" แสดงว่ายังไม่ผ่าน Setup ระบบบัญชี
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub

        If myLinkaccount = "2" Then
            ' myFormParameterStrB tells the shared account seek dialog which account type to list:
            ' 4 here for the sale account, 5 in the buy account handler.
            myFormParameterStrB = 4 ' Type ผังหมวดบัญชี

            Dim SFrm As New Frm_seekaccsubcode
            If myFormSize = "ORG" Then SFrm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then SFrm.StartPosition = FormStartPosition.CenterScreen
            SFrm.ShowDialog(Me)
            SFrm.Dispose()
            ' The chosen account code comes back in myFormParameterStrA and only replaces the text
            ' box when it is not blank.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtSaleacc.Text = myFormParameterStrA
            End If
        End If
    End Sub

    Private Sub BtnSeekBuyacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBuyacc.Click
        'myLinkaccount 0=ไม่ใช้ระบบสมุดบัญชี
        'myAccStrConn = "N" แสดงว่ายังไม่ผ่าน Setup ระบบบัญชี
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub


        ' Same flow as the sale account button, but with type 5 and the result written to
        ' TxtBuyacc.
        If myLinkaccount = "2" Then
            myFormParameterStrB = 5 ' Type ผังหมวดบัญชี
            Dim SFrm As New Frm_seekaccsubcode
            If myFormSize = "ORG" Then SFrm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then SFrm.StartPosition = FormStartPosition.CenterScreen
            SFrm.ShowDialog(Me)
            SFrm.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBuyacc.Text = myFormParameterStrA
            End If
        End If
    End Sub

    Private Sub BtnSeekstgroupcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekstgroupcode.Click
        Call SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()
        ' The wait cursor is reset in Finally, so it returns to normal even after a failed search.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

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

        Dim strSql As String = ""
        Dim mydataadapter As DataSet

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The one search text is matched against code and description; both parameters get the
            ' same value because OleDb binds "?" by position and cannot reuse one name.
            strSql = "Select * From Stgroupcode Where Stgroupcode Like " & SqlParam("Seek1") & " or Stgroupdes Like " & SqlParam("Seek2")
            strSql = strSql & " Order by Stgroupcode "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(strSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(strSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
            End Select
            ' The text is wrapped in % wildcards, so "AB" becomes "%AB%" and matches codes or
            ' descriptions that contain AB anywhere; an empty box gives "%%" and lists every row
            ' with a non-null code or description.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekstgroupcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekstgroupcode.Text & "%")

            mydataadapter = New DataSet
            myAdapter.Fill(mydataadapter, "Stgroupcode")

            ' Rebinding replaces the grid's whole table, so rows added earlier by AdditemFHD are
            ' dropped unless they match the new search.
            GridControlSeekstgroupcode.DataSource = mydataadapter.Tables("Stgroupcode")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekstgroupcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekstgroupcode.Click
        ' A click on an empty grid is ignored; otherwise the focused row's code is loaded into the
        ' form just as leaving the code box would.
        If GridViewSeekstgroupcode.RowCount > 0 Then
            Call ShowStgroupcode(GridViewSeekstgroupcode.GetFocusedRowCellValue("Stgroupcode"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(sender As System.Object, e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the search box is cleared; the grid keeps its last results until the next search.
        TxtSeekstgroupcode.Text = ""
    End Sub

    ' OleDb takes positional placeholders, the other providers take named ones
    Private Function SqlParam(ByVal ParamName As String) As String
        ' For example, SqlParam("Usercode") gives "?" when myDatabasetype is 0 and "@Usercode" for
        ' 1 and 2, so for OleDb every caller must add its parameter values in the same order as
        ' the placeholders appear in the SQL text.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & ParamName
    End Function
End Class
