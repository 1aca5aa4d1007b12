' Collects the payment lines (pay type, amount, account code) that settle the document in
' TxtDocno, and checks that their sum equals TxtTotalremain. On load the grid is filled from the
' shared myDsCash rows if any exist, otherwise from Cashdetail, with header fields taken from
' Cashhead. SaveData then checks the grid and copies each non-zero line into a fresh myDsCash
' View_cash table before closing; nothing in this form writes those rows to the database. The
' globals myDatabasetype, myStrConn and myAdapter select and run one of three ADO.NET providers,
' and SqlParamName supplies the matching placeholder style. mChkLoop turns off the grid's change
' handler while code is writing cells itself.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class Frm_cashmoney

    ''' <summary>
    ''' Default message texts. mErrorMsg and mNotFoundMsg are used as prefixes before an exception
    ''' message. SetLanguage can replace WAN1 to WAN4, DUP, NFD and ERR by key, while mWarningMsg
    ''' and the add, edit and delete texts keep the values written here.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินที่ชำระไม่เท่ากับจำนวนรวมทั้งสิ้น โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนเลขบัญชี โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Guard flag for GridView_CellValueChanged. Code sets it to False before filling cells itself,
    ''' so the default account and total logic does not react to its own writes, and sets it back to
    ''' True afterwards.
    ''' </summary>
    Dim mChkLoop As Boolean = True

    ''' <summary>
    ''' Declared without a type, so these hold whichever provider's connection and command
    ''' myDatabasetype selects, and calls such as .State and .Open bind at run time.
    ''' </summary>
    Public CashConn, CashCmd
    ''' <summary>
    ''' Account code placed on cash rows by default. It is empty when account linking is off
    ''' (myLinkaccount "0"), and otherwise the global myCashacc.
    ''' </summary>
    Dim mCashacc As String = ""

    ''' <summary>
    ''' Lets the keyboard stand in for the mouse: Enter and Down move forward a field, Up moves
    ''' back, F2 saves, F9 exits through ExitForm, and Ctrl+L opens the language editor. This works
    ''' only while KeyPreview is True, which the grid focus handlers switch off.
    ''' </summary>
    Private Sub Frm_cashmoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            ' --- ลง ---
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            ' --- ขึ้น ---
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F9 Then
            ExitForm()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The language form reads the calling form's name from this global. Load clears it
                ' again afterwards.
                myFormParameterStrA = Me.Name
                Dim _Frm As New Frm_language
                If myFormSize = "ORG" Then
                    _Frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    _Frm.StartPosition = FormStartPosition.CenterScreen
                End If
                _Frm.ShowDialog()
                _Frm.Dispose()
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character after KeyDown has turned it into a Tab, so the control does not
    ''' also act on the Enter.
    ''' </summary>
    Private Sub Frm_cashmoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the language file is created and applied before the data load, so grid
    ''' captions and pay type items exist when rows are bound. TxtDocno must already hold the
    ''' document number when the form loads, because it is the lookup key.
    ''' </summary>
    Private Sub Frm_cashmoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        myFormParameterStrA = ""
        SetLanguage()
        ' With linking off, the account column is hidden and new rows get an empty account code.
        ' With linking on, each new cash row starts with the configured cash account.
        If myLinkaccount = "0" Then
            GridView.Columns.Item("Acccode").Visible = False
            mCashacc = ""
        Else
            mCashacc = myCashacc
        End If
        ShowSeekStitem(TxtDocno.Text)
        If myEdition = "L" Then
            BtnQR.Visible = False
        End If
    End Sub


    Private Sub ClearText()
        mChkLoop = False
        TxtPersoncode.Text = ""
        TxtPersonname.Text = ""
        If TxtDocno.Text.Length > 0 Then
            ShowSeekStitem(TxtDocno.Text)
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns as comma-separated lines, using the first field to route
    ''' each line to the matching helper. A missing file leaves every default text in place.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFilePath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFilePath) Then
            Exit Sub
        End If
        Using MyFile As StreamReader = File.OpenText(mFilePath)
            ' Cleared first so that the GRDRPP lines below fully rebuild the pay type choices,
            ' rather than adding to them.
            RpPaytype.Items.Clear()
            Dim mRecord As String = MyFile.ReadLine
            Do Until mRecord Is Nothing
                Dim mLine() As String = Split(mRecord, ",")
                Dim mItems As String = Trim(mLine(0))
                If mItems = "LAB" Or mItems = "BTN" Or mItems = "CHB" Or mItems = "TOT" Or mItems = "GRB" Or mItems = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mLine)
                End If
                If mItems = "RBT" Then
                    ShowLangRadio(Me, TabControl, mLine)
                End If
                If mItems = "CMB" Then
                    ShowLangCombo(Me, TabControl, mLine)
                End If
                If mItems = "FRM" Then
                    ShowLangForm(Me, mLine)
                End If
                If mItems = "TST" Or mItems = "TSP" Then
                    ShowLangToolStrip(Me, mLine)
                End If
                If mItems = "GRD" Then
                    ShowLangGrid(Me, GridView, mLine)
                End If
                If mItems = "GRDRPP" Then
                    ShowLangRpComboEdit(Me, RpPaytype, mLine)
                End If
                ' Message lines carry their key in the second field; for example, a line whose
                ' second field is WAN3 replaces the "paid amount differs from total" warning.
                If mItems = "MSG" Then
                    If mLine(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mLine(1), mLine)
                    End If
                    If mLine(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mLine(1), mLine)
                    End If
                End If
                mRecord = MyFile.ReadLine
                ' VB's Trim turns Nothing into an empty string, so this stops reading both at end
                ' of file and at the first blank line; any lines after a blank line are ignored.
                If Trim(mRecord).Length = 0 Then
                    Exit Do
                End If
            Loop
            MyFile.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads the form for document SeekCode and runs in three steps. First, optionally, it sets the
    ''' person. Second, it reads the header from Cashhead. Third, it fills the grid from in-memory
    ''' myDsCash rows if there are any, and from Cashdetail if not. It then refreshes the totals
    ''' and, when the grid is empty, adds one row for the whole remaining amount.
    ''' </summary>
    Private Sub ShowSeekStitem(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                CashConn = New OleDb.OleDbConnection
                CashCmd = New OleDb.OleDbCommand
            Case 1
                CashConn = New SqlClient.SqlConnection
                CashCmd = New SqlClient.SqlCommand
            Case 2
                CashConn = New MySqlClient.MySqlConnection
                CashCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Try

            With CashConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' When mySameuser is "Y", the person defaults to the logged-in user. If Personcode has
            ' no such record, the global user code and name are used as they are.
            If mySameuser = "Y" Then
                mSql = "Select * From Personcode Where Personcode=" & SqlParamName("Personcode") & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CashConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CashConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, CashConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Personcode"), myUserCode)
                Dim ds As New DataSet
                ds.Clear()
                myAdapter.Fill(ds, "Personcode")
                If ds.Tables("Personcode").Rows.Count > 0 Then
                    TxtPersoncode.Text = ds.Tables("Personcode").Rows(0).Item("Personcode")
                    TxtPersonname.Text = ds.Tables("Personcode").Rows(0).Item("Personname")
                Else
                    TxtPersoncode.Text = myUserCode
                    TxtPersonname.Text = myUserName
                End If
            End If

            ' Header values from Cashhead are set first. They are overwritten below when myDsCash
            ' already holds rows, so unsaved in-memory lines take precedence over stored ones.
            mSql = "Select * From Cashhead "
            mSql = mSql & "Where Refdoc=" & SqlParamName("Refdoc") & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CashConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CashConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, CashConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Refdoc"), SeekCode)
            Dim mydshead As New DataSet
            myAdapter.Fill(mydshead, "Cashhead")
            If mydshead.Tables("Cashhead").Rows.Count > 0 Then
                TxtPersoncode.Text = mydshead.Tables("Cashhead").Rows(0).Item("Personcode")
                TxtPersonname.Text = mydshead.Tables("Cashhead").Rows(0).Item("Personname")
                TxtComments.Text = mydshead.Tables("Cashhead").Rows(0).Item("Comments")
                TxtTotalcashmoney.Value = mydshead.Tables("Cashhead").Rows(0).Item("Totalcashmoney")
            End If

            ' myDsCash is the global DataSet that SaveData fills. If it is Nothing or has no
            ' View_cash table, the exception goes to the Catch below and the not-found message
            ' appears.
            If myDsCash.Tables("View_cash").Rows.Count > 0 Then
                TxtPersoncode.Text = myDsCash.Tables("View_cash").Rows(0).Item("Personcode")
                TxtPersonname.Text = myDsCash.Tables("View_cash").Rows(0).Item("Personname")
                TxtComments.Text = myDsCash.Tables("View_cash").Rows(0).Item("Comments")
                TxtTotalcashmoney.Value = myDsCash.Tables("View_cash").Rows(0).Item("Totalcashmoney")
                GridControl.DataSource = myDsCash.Tables("View_cash")
            Else
                mSql = "Select * From Cashdetail "
                mSql = mSql & "Where Refdoc=" & SqlParamName("Refdoc") & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CashConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CashConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, CashConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Refdoc"), SeekCode)
                Dim mydsdetail As New DataSet
                mydsdetail.Clear()
                myAdapter.Fill(mydsdetail, "Cashdetail")
                GridControl.DataSource = mydsdetail.Tables("Cashdetail")
            End If
            GridView.UpdateTotalSummary()
            ' The total is always taken from the grid's Cashmoney summary, replacing the header
            ' value read above. For example, rows of 600 and 400 against a remaining amount of
            ' 1000 give a total of 1000 and a remainder of 0.
            TxtTotalcashmoney.Value = Cashmoney.SummaryItem.SummaryValue
            TxtRemainmoney.Value = TxtTotalremain.Value - TxtTotalcashmoney.Value
            CashConn.Close()

            ' A document with no lines starts with one row paying the full TxtTotalremain as pay
            ' type "1".
            If GridView.RowCount = 0 Then
                AddListMoney()
            End If

        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CashConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Checks run in order, and the first failure shows its warning and stops: a document number
    ''' must be present, then the grid total must equal TxtTotalremain exactly, then (only with
    ''' linking on) every row needs an account code. After that, every row with a non-zero Cashmoney
    ''' is copied into a new, empty View_cash table in myDsCash, and the form closes.
    ''' </summary>
    Private Sub SaveData()
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Recalculated first, so the comparison uses the current summary rather than a stale text
        ' box value; 900 entered against 1000 remaining shows mWarningMsg3.
        CalcMoney()
        If TxtTotalremain.Value <> TxtTotalcashmoney.Value Then
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not myLinkaccount = "0" Then
            ' Walks the rows by moving the focus, because GetFocusedRowCellValue reads only the
            ' focused row. CStr turns a null cell into an empty string, so a missing code counts
            ' as blank.
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                If Trim(CStr(GridView.GetFocusedRowCellValue("Acccode"))).Length = 0 Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                GridView.MoveNext()
            Next
        End If
        Select Case myDatabasetype
            Case 0
                CashConn = New OleDb.OleDbConnection
                CashCmd = New OleDb.OleDbCommand
            Case 1
                CashConn = New SqlClient.SqlConnection
                CashCmd = New SqlClient.SqlCommand
            Case 2
                CashConn = New MySqlClient.MySqlConnection
                CashCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With CashConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Uses a Refdoc value meant to match no record, so Fill returns the view's columns
            ' with no rows. This gives NewRow the right schema.
            mSql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CashConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CashConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, CashConn)
            End Select
            ' Replaced with a new DataSet on every save, so earlier rows are dropped rather than
            ' added to.
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")
            Dim mydr As DataRow

            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1

                ' Rows with a zero amount are skipped, but Item still uses grid position i + 1.
                ' Saving rows of 0, 500 and 500 therefore gives items 2 and 3.
                If GridView.GetFocusedRowCellValue("Cashmoney") <> 0 Then
                    mydr = myDsCash.Tables("View_cash").NewRow
                    mydr("Srcdoc") = TxtForname.Text
                    mydr("Refdoc") = TxtDocno.Text
                    mydr("Cashstatus") = "1"
                    mydr("Transday") = TxtDays.DateTime
                    mydr("Roundcode") = myRoundcode
                    mydr("Machineno") = myMachineNo
                    ' Each line repeats the header values (total, comments, person, day, round,
                    ' machine), so one View_cash row carries a whole document line.
                    mydr("Totalcashmoney") = TxtTotalcashmoney.Value
                    mydr("Comments") = TxtComments.Text
                    mydr("Personcode") = TxtPersoncode.Text
                    mydr("Personname") = TxtPersonname.Text
                    mydr("Usercode") = myUserCode
                    mydr("Item") = i + 1
                    ' Only the first character of the pay type cell is kept; the other checks in
                    ' this form test that character as well ("1" cash, "4" for the QR flow).
                    mydr("Paytype") = Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 1)
                    mydr("Part") = GridView.GetFocusedRowCellValue("Part")
                    mydr("Accnumber") = GridView.GetFocusedRowCellValue("Accnumber")
                    mydr("Accdays") = GridView.GetFocusedRowCellValue("Accdays")
                    mydr("Cashmoney") = GridView.GetFocusedRowCellValue("Cashmoney")
                    mydr("Acccode") = GridView.GetFocusedRowCellValue("Acccode")
                    myDsCash.Tables("View_cash").Rows.Add(mydr)
                End If

                GridView.MoveNext()
            Next i

            CashConn.Close()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CashConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' In Edit mode, exiting goes through ExitForm so that the stored lines are restored into
    ''' myDsCash. In every mode the form then closes.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        If LbMode.Text = "Edit" Then
            ExitForm()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the stored View_cash lines into the grid and then runs SaveData on them, so in-grid
    ''' edits are replaced by what is on record. If the reloaded lines do not add up to
    ''' TxtTotalremain, SaveData warns and the form stays open.
    ''' </summary>
    Private Sub ExitForm()
        RecallData()
        SaveData()
        CalcMoney()
        If TxtTotalremain.Value <> TxtTotalcashmoney.Value Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the stored lines for this document and source (Refdoc plus Srcdoc) into a new myDsCash
    ''' and binds the grid to it, even when no rows come back. It uses the global myConn and myCmd
    ''' rather than CashConn.
    ''' </summary>
    Private Sub RecallData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From View_cash Where Refdoc=" & SqlParamName("Refdoc") & " And Srcdoc=" & SqlParamName("Srcdoc")
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            ' OleDb placeholders are positional "?", so these parameters must be added in the same
            ' order as Refdoc and Srcdoc appear in the SQL.
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Refdoc"), TxtDocno.Text)
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Srcdoc"), TxtForname.Text)
            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")
            If myDsCash.Tables("View_cash").Rows.Count > 0 Then
                TxtPersoncode.Text = myDsCash.Tables("View_cash").Rows(0).Item("Personcode")
                TxtPersonname.Text = myDsCash.Tables("View_cash").Rows(0).Item("Personname")
                TxtComments.Text = myDsCash.Tables("View_cash").Rows(0).Item("Comments")
            End If
            GridControl.DataSource = myDsCash.Tables("View_cash")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Appends a row with defaults: pay type "1", today's date, amount 0 and the default cash
    ''' account. The second AddNewRow moves the grid off the filled row so it is kept, and DeleteRow
    ''' then drops that second, empty new row. mChkLoop stays False throughout, so these writes do
    ''' not trigger the change handler.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), GridView.RowCount)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), Date.Now())
        GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mCashacc)
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Totals are recalculated only while rows remain; removing the last row leaves the total and
    ''' remainder boxes at their earlier values.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        If GridView.RowCount > 0 Then
            CalcMoney()
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Recomputes the paid total from the Cashmoney summary, and the remainder as TxtTotalremain
    ''' minus that total; for example, 1000 to pay with 700 entered leaves 300. Any exception here
    ''' closes the form.
    ''' </summary>
    Private Sub CalcMoney()
        Try
            Dim Rows2 As Integer = GridView.FocusedRowHandle
            GridView.FocusedRowHandle = Rows2
            GridView.UpdateTotalSummary()
            TxtTotalcashmoney.Value = Cashmoney.SummaryItem.SummaryValue
            TxtRemainmoney.Value = TxtTotalremain.Value - TxtTotalcashmoney.Value
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a pay type whose first character is "1" fills in the default cash account, and any
    ''' other type clears it. With linking on, SaveData then requires an account to be picked for
    ''' non-cash rows. Changing an amount refreshes the totals.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If Not mChkLoop Then
            Exit Sub
        End If
        If e.Column.Name = "Paytype" Then
            Dim mPayType As String = Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 1)
            If mPayType = "1" Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mCashacc)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
            End If
        End If
        If e.Column.Name = "Cashmoney" Then
            CalcMoney()
        End If
    End Sub

    ''' <summary>
    ''' The picker returns its choice through the global myFormParameterStrA; the person is looked
    ''' up only when the returned value is not blank.
    ''' </summary>
    Private Sub BtnSeekPerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPerson.Click
        Dim _Frm_seekpersoncode As New Frm_seekpersoncode
        _Frm_seekpersoncode.Location = New Point(myScreenX, myScreenY)
        _Frm_seekpersoncode.ShowDialog(Me)
        _Frm_seekpersoncode.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        ' The length is taken before Trim, so this is only a non-empty test, and text made only of
        ' spaces still goes to the lookup.
        If Trim(TxtPersoncode.Text.Length) > 0 Then
            Call ShowPersoncode(TxtPersoncode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the code and name with the Personcode record matching SeekCode. When there is no
    ''' match, the typed code and the existing name are left unchanged.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                CashConn = New OleDb.OleDbConnection
                CashCmd = New OleDb.OleDbCommand
            Case 1
                CashConn = New SqlClient.SqlConnection
                CashCmd = New SqlClient.SqlCommand
            Case 2
                CashConn = New MySqlClient.MySqlConnection
                CashCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Try
            With CashConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Personcode Where Personcode=" & SqlParamName("Personcode")
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, CashConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, CashConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, CashConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(SqlParamName("Personcode"), SeekCode)
            Dim ds As New DataSet
            ds.Clear()
            myAdapter.Fill(ds, "Personcode")
            If ds.Tables("Personcode").Rows.Count > 0 Then
                TxtPersoncode.Text = ds.Tables("Personcode").Rows(0).Item("Personcode")
                TxtPersonname.Text = ds.Tables("Personcode").Rows(0).Item("Personname")
            End If
            CashConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CashConn.Close()
        End Try
    End Sub

    Private Sub BtnPayall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayall.Click
        AddListMoney()
    End Sub

    ''' <summary>
    ''' Fills in the full remaining amount. With no rows it adds one cash row for TxtTotalremain.
    ''' With exactly one row it sets that row's amount; for example, 500 becomes 1500 when 1500 is
    ''' due. With two or more rows it changes nothing and only recalculates.
    ''' </summary>
    Private Sub AddListMoney()
        mChkLoop = False
        If GridView.RowCount = 0 Then
            GridView.AddNewRow()
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), GridView.RowCount)
            GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "1")
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), Date.Now())
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), TxtTotalremain.Value)
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mCashacc)
            GridView.AddNewRow()
            GridView.DeleteRow(GridView.FocusedRowHandle)
        ElseIf GridView.RowCount = 1 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), TxtTotalremain.Value)
        End If
        mChkLoop = True
        ' Called after mChkLoop is restored, because the amount written above is made while the
        ' change handler is off, so the totals have to be refreshed here.
        CalcMoney()
    End Sub

    ''' <summary>
    ''' Form-level key handling is turned off while the grid has focus, so Enter and the arrow keys
    ''' move within cells instead of being turned into Tab; it is turned back on when the focus
    ''' leaves.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Account picking is available only when linking is on and myAccStrConn is not "N".
    ''' myFormParameterStrB = 1 is passed to the picker, and the code it returns in
    ''' myFormParameterStrA is written to the focused row.
    ''' </summary>
    Private Sub RpAcccode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Exit Sub
        End If
        myFormParameterStrB = 1
        Dim _frm As New Frm_seekaccsubcode
        _frm.Location = New Point(myScreenX, myScreenY)
        _frm.ShowDialog(Me)
        _frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' With one row, that row becomes pay type "4" and the QR form shows the full remaining amount.
    ''' With several rows, it shows the amount of the first row whose type starts with "4", and does
    ''' nothing if there is no such row.
    ''' </summary>
    Private Sub BtnQR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQR.Click

        If GridView.RowCount = 1 Then
            Dim _Frm_promptpay As New Frm_promptpay
            GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "4")
            _Frm_promptpay.TxtMoney.Text = Trim(TxtTotalremain.Value)
            _Frm_promptpay.ShowDialog(Me)
        ElseIf GridView.RowCount > 1 Then
            Dim _Frm_promptpay As New Frm_promptpay
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                If Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 1) = "4" Then
                    _Frm_promptpay.TxtMoney.Text = Trim(GridView.GetFocusedRowCellValue("Cashmoney"))
                    _Frm_promptpay.ShowDialog(Me)
                    Exit Sub
                End If
                GridView.MoveNext()
            Next i
        End If
    End Sub

    ''' <summary>
    ''' OleDb accepts only positional "?" placeholders, while SqlClient and MySql use named ones, so
    ''' every query in this form builds its SQL through this function and adds parameters in SQL
    ''' order.
    ''' </summary>
    Private Function SqlParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function
End Class
