' Drives a form with barcode range, description, quantity and price-type inputs. On load it
' applies translated texts from per-form language files, reads the current user's permission row
' for this form, lays out the controls for one of two size modes and resets the inputs. Shared
' module state carries the database type, connection string, user code and values returned by
' dialogs. myConn, myCmd and myAdapter are rebuilt for the chosen provider before each query.
' Keyboard handlers turn Enter and the arrow keys into focus moves and map function keys to
' clearing, printing, closing and mode switching.
Partial Public Class Frm_barcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here. SetLanguage runs before CleckPermission, so mErrorMsg already holds its
    ''' translated prefix if the query fails. mFormtext records the caption after any FRM line has
    ''' replaced it.
    ''' </summary>
    Private Sub Frm_barcode_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    ''' <summary>
    ''' Applies one of two fixed layouts chosen by myFormSize; any other value keeps the designer
    ''' layout. In each layout the button row moves by the same amount the grid grows, e.g. 627-359
    ''' = 268 and 737-469 = 268, so the buttons stay under the grid, with the progress bar 29 pixels
    ''' below them.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New Size(980, 359)
            BtnAddItem.Location = New Point(8, 469)
            BtnRemoveItem.Location = New Point(41, 469)
            BtnRemoveItemAll.Location = New Point(74, 469)
            ProgressBar.Location = New Point(6, 498)
        End If

        ' Only this layout shows TabControlFHD, so its translations and the seek grid's columns
        ' are loaded only here.
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(980, 627)
            BtnAddItem.Location = New Point(10, 737)
            BtnRemoveItem.Location = New Point(43, 737)
            BtnRemoveItemAll.Location = New Point(76, 737)
            ProgressBar.Location = New Point(8, 766)
            SetLanguageFHD()
            '---------------------------------------------------- Append 20190205 
            SetTempSeek()
            '---------------------------------------------------- End of Append 20190205 
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;Me.Name&gt;.ns under the startup folder. Each line is comma-separated
    ''' with an action code first, and that code picks which helper applies the remaining fields. A
    ''' missing file leaves the designer texts and combo items untouched.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileName As String
        mFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mFileName) Then Exit Sub
        Dim mReadText As String
        Dim mFileReader As IO.StreamReader
        Dim mStrArr() As String
        Dim mAction As String
        mFileReader = IO.File.OpenText(mFileName)
        Try
            ' Emptied before any line is read, so the list holds only what the file's lines add;
            ' ClearText later selects index 0, which requires at least one item.
            ComboPricetype.Items.Clear()
            mReadText = mFileReader.ReadLine
            Do While Not mReadText Is Nothing
                mStrArr = Split(mReadText, ",")
                mAction = Trim(mStrArr(0))
                If mAction = "LAB" Or mAction = "BTN" Or mAction = "CHB" Or mAction = "TOT" Or mAction = "GRB" Or mAction = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStrArr)
                End If
                If mAction = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mStrArr)
                End If
                If mAction = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mStrArr)
                End If
                If mAction = "FRM" Then
                    Call ShowLangForm(Me, mStrArr)
                End If
                If mAction = "TST" Or mAction = "TSP" Then
                    Call ShowLangToolStrip(Me, mStrArr)
                End If
                If mAction = "GRD" Then
                    Call ShowLangGrid(Me, GridView, mStrArr)
                End If
                ' MSG lines use the second field as a key: DUP, NFD and ERR fill the duplicate,
                ' not-found and error message strings, and other keys are ignored.
                If mAction = "MSG" Then
                    If mStrArr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mStrArr(1), mStrArr)
                    End If
                    If mStrArr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mStrArr(1), mStrArr)
                    End If
                    If mStrArr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mStrArr(1), mStrArr)
                    End If
                End If
                mReadText = mFileReader.ReadLine
                ' Reading stops at the first blank line as well as at end of file; Trim of Nothing
                ' yields an empty string in VB, so reaching the end also exits here.
                If Trim(mReadText).Length = 0 Then Exit Do
            Loop
            mFileReader.Close()
        Finally
            If Not mFileReader Is Nothing Then mFileReader.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads &lt;Me.Name&gt;FHD.ns and targets
    ''' TabControlFHD and GridViewSeekstcode. It neither clears the combo nor handles MSG lines, so
    ''' the message strings keep the values SetLanguage set.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mFileName As String
        Dim mReadText As String
        Dim mFileReader As IO.StreamReader
        Dim mStrArr() As String
        Dim mAction As String
        Dim i As Integer = 0
        Dim mEnStr As String = ""
        mFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not IO.File.Exists(mFileName) Then Exit Sub
        mFileReader = IO.File.OpenText(mFileName)
        Try
            mReadText = mFileReader.ReadLine
            Do While Not mReadText Is Nothing
                mStrArr = Split(mReadText, ",")
                mAction = Trim(mStrArr(0))
                If mAction = "LAB" Or mAction = "BTN" Or mAction = "CHB" Or mAction = "TOT" Or mAction = "GRB" Or mAction = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, mStrArr)
                End If
                If mAction = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, mStrArr)
                End If
                If mAction = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, mStrArr)
                End If
                If mAction = "FRM" Then
                    Call ShowLangForm(Me, mStrArr)
                End If
                If mAction = "TST" Or mAction = "TSP" Then
                    Call ShowLangToolStrip(Me, mStrArr)
                End If
                If mAction = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekstcode, mStrArr)
                End If
                mReadText = mFileReader.ReadLine
                If Trim(mReadText).Length = 0 Then Exit Do
            Loop
            mFileReader.Close()
        Finally
            If Not mFileReader Is Nothing Then mFileReader.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a connection and command for the provider chosen by myDatabasetype (0 OleDb, 1
    ''' SqlClient, 2 MySQL), then reads the Permission row matching this user code and this form's
    ''' name.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mSQLcmd As String = ""
        Dim mFormname As String
        mFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParUser As String = "@Usercode"
            Dim mParForm As String = "@Formname"
            ' OleDb binds positional ? placeholders by order, not by name, so the two parameters
            ' below must be added in the order they appear in the SQL.
            If myDatabasetype = 0 Then
                mParUser = "?"
                mParForm = "?"
            End If
            mSQLcmd = "Select * From Permission Where Usercode=" & mParUser & " "
            mSQLcmd = mSQLcmd & "And Formname=" & mParForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLcmd
                .Connection = myConn
                .Parameters.Clear()
                ' Concatenating with "" turns a Nothing value into an empty string, so each
                ' parameter always gets a string value.
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Formname", "" & mFormname)
                mySqldr = .ExecuteReader()
            End With
            ' Only the first matching row is read; with no row, no control is disabled and the
            ' form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags are upper-cased first, so n or N disables a feature, while any other
                ' value, including empty, leaves it enabled.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is posted with BeginInvoke so it runs after Load finishes rather
                    ' than during it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is whatever an ERR line of the language file set, or its earlier value if
            ' no such line was read.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward, and Up moves it back, by simulating Tab and Shift+Tab. F4
    ''' clears, F5 and F6 call PrintData with P or D, F9 closes, and F12 passes the caption through
    ''' SwitchMode.
    ''' </summary>
    Private Sub Frm_barcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim mfrmLang As Frm_language
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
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
            ' Ctrl+L opens Frm_language modally unless myVersion is SS, and the form name is
            ' handed over through the shared myFormParameterStrA. The ORG size places the dialog
            ' at the shared screen coordinates, and FHD centres it.
            If e.Control And e.KeyCode = Keys.L Then
                If Not myVersion = "SS" Then
                    myFormParameterStrA = Me.Name
                    mfrmLang = New Frm_language()
                    If myFormSize = "ORG" Then
                        mfrmLang.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        mfrmLang.StartPosition = FormStartPosition.CenterScreen
                    End If
                    mfrmLang.ShowDialog()
                    mfrmLang.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the carriage-return character as handled, since KeyDown has already turned Enter into
    ''' a focus move.
    ''' </summary>
    Private Sub Frm_barcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Restores the defaults: radio buttons 1 and 4 are selected, quantity is 1, both codes are 0
    ''' (assigned as integers and stored as the text "0") and the description is empty, with those
    ''' inputs disabled. SetStcode runs before the progress bar resets and focus returns to the
    ''' first radio button.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        RadioButton4.Checked = True
        TxtBarcodedes.Text = ""
        TxtBarcodebegin.Text = 0
        TxtBarcodeend.Text = 0
        TxtQuan.Value = 1
        TxtQuan.Enabled = False
        CheckBoxShowprice.Checked = True
        TxtBarcodedes.Enabled = False
        TxtBarcodebegin.Enabled = False
        TxtBarcodeend.Enabled = False
        ComboPricetype.SelectedIndex = 0
        SetStcode()
        ProgressBar.Value = 0
        RadioButton1.Focus()
    End Sub
    '================================================== Add  20190205
    Private Sub SetTempSeek()
        ' Binds GridControlSeekstcode to an Stcodemain DataTable filtered on one fixed literal
        ' code, so the grid takes its columns from the database table. It replaces the shared
        ' myConn and myAdapter that other methods also use.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSQLCmd As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQLCmd = "Select * from Stcodemain Where Stcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQLCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQLCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQLCmd, myConn)
            End Select
            Dim mDs As New DataSet
            myAdapter.Fill(mDs, "Stcodemain")
            ' The table is looked up by the same name that was passed to Fill.
            GridControlSeekstcode.DataSource = mDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    '================================================== End of Add  20190205
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows Frm_seekstcode modally, then copies its result from the shared myFormParameterStrA
    ''' into the begin code; a blank result leaves the field unchanged.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs)
        Dim mFrm As New Frm_seekstcode
        mFrm.Location = New Point(myScreenX, myScreenY)
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBarcodebegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as BtnSeek_Click but fills the end code instead.
    ''' </summary>
    Private Sub BtnSeekStcodeend_Click(sender As System.Object, e As System.EventArgs)
        Dim mFrm As New Frm_seekstcode
        mFrm.Location = New Point(myScreenX, myScreenY)
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBarcodeend.Text = myFormParameterStrA
        End If
    End Sub
End Class
