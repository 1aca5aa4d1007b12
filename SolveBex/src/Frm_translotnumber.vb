Imports System.IO
Public Class Frm_translotnumber
    ''' <summary>
    ''' Permission flags for open, add, edit, delete, print and design, all starting as "Y".
    ''' </summary>
    Dim mCanopen As String = "Y", mCanadd As String = "Y", mCanedit As String = "Y", mCandelete As String = "Y", mCanprint As String = "Y", mCandesign As String = "Y"
    Dim mFormtext As String = "" '--For keep old Text of Form
    Dim mChkrundoc As String = "N" '--Check Lotno running document
    ''' <summary>
    ''' Gates the duplicate check in GridView_CellValueChanged, which does nothing while this is
    ''' False; ClearText resets it to False.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    '--Message
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These texts are defaults; SetLanguage overwrites each one whose MSG code (ADD, EDT, DEL,
    ''' WAN1 to WAN3, DUP, NFD, ERR) appears in the form's language file.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "Lot Number ซ้ำโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนสินค้าใน Lot Number นี้ไม่พอ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' Holds the DataSet whose Trans table ShowLotno binds to the grid; ChkDupLotno later assigns a
    ''' new DataSet here, but the grid keeps the table object it was bound to.
    ''' </summary>
    Dim ds As DataSet
    Dim da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Lot number being built by TimerChk_Tick; it is emptied after each tick, so every tick builds
    ''' a fresh value.
    ''' </summary>
    Dim mLotnorun As String
    ''' <summary>
    ''' Index of the next grid row that TimerChk_Tick numbers; BtnRundoc_Click resets it to 0.
    ''' </summary>
    Dim mChknum As Integer
    Private Sub Frm_translotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move to the next control and Up to the previous one, by sending Tab or
        ' Shift+Tab to the form.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}") 'SendKeys ลงช่อง ถัดไป
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}") 'SendKeys ลงช่อง ถัดไป
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}") 'SendKeys ขึ้นช่อง ก่อนหน้า
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 runs the blank and duplicate checks in BtnOk_Click before saving.
            BtnOk_Click(BtnOk, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is skipped when myVersion is "SS"; otherwise myFormParameterStrA
            ' passes this form's name to it and is restored afterwards, so the caller's value
            ' survives the dialog.
            If Not myVersion = "SS" Then
                Dim mKeepA As String = myFormParameterStrA
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                f.Location = New Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
                myFormParameterStrA = mKeepA
            End If
        End If
    End Sub

    Private Sub Frm_translotnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' here and is not processed a second time.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Frm_translotnumber_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Language setup runs before the data load, so grid captions are already in place when
        ' ShowLotno binds data.
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ' The shared form parameters are reset so values left by another form do not carry into
        ' this one.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        mFormtext = Me.Text
        Call ClearText()
    End Sub
    Private Sub ClearText()
        ' Fills the grid with the matching lots; the argument passed here does not affect the
        ' query.
        Call ShowLotno("")
        mLotnorun = ""
        mChkLoop = False
    End Sub
    Private Sub SetLanguage()
        ' The language file is named after the form, e.g. Language\Frm_translotnumber.ns under the
        ' startup folder; without it the built-in texts stay.
        Dim mPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not File.Exists(mPath) Then
            Exit Sub
        End If
        Using mFile2 As StreamReader = File.OpenText(mPath)
            Dim mRec As String
            Dim mField() As String
            Dim mCode As String
            Dim mLine As String
            mRec = mFile2.ReadLine()
            Do Until mRec Is Nothing
                ' Each record is comma separated; the first field is a code that picks the
                ' handler, and for MSG records the second field picks which message variable to
                ' replace.
                mField = Split(mRec, ",")
                mCode = Trim(mField(0))
                If mCode = "LAB" Or _
                    mCode = "BTN" Or _
                    mCode = "CHB" Or _
                    mCode = "TOT" Or _
                    mCode = "GRB" Or _
                    mCode = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mField)
                End If
                If mCode = "RBT" Then Call ShowLangRadio(Me, TabControl, mField)
                If mCode = "CMB" Then Call ShowLangCombo(Me, TabControl, mField)
                If mCode = "FRM" Then Call ShowLangForm(Me, mField)
                If mCode = "TST" Or mCode = "TSP" Then Call ShowLangToolStrip(Me, mField)
                If mCode = "GRD" Then Call ShowLangGrid(Me, GridView, mField)
                If mCode = "MSG" Then
                    If mField(1) = "ADD" Then mAddMsg = ShowLangMSG(mField(1), mField)
                    If mField(1) = "EDT" Then mEditMsg = ShowLangMSG(mField(1), mField)
                    If mField(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mField(1), mField)
                    If mField(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mField(1), mField)
                    If mField(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mField(1), mField)
                    If mField(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mField(1), mField)
                    If mField(1) = "DUP" Then mDupMsg = ShowLangMSG(mField(1), mField)
                    If mField(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mField(1), mField)
                    If mField(1) = "ERR" Then mErrorMsg = ShowLangMSG(mField(1), mField)
                End If
                mLine = mFile2.ReadLine()
                ' Reading stops at the first blank line as well as at end of file: at end of file
                ' ReadLine returns Nothing, and VB's Trim turns Nothing into an empty string, so
                ' the length test ends the loop.
                If Trim(mLine).Length = 0 Then Exit Do
                mRec = mLine
            Loop
            mFile2.Close()
        End Using
    End Sub
    Private Function SqlText(ByVal mValue As String) As String
        ' Single quotes are doubled so the value can sit inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil.
        mValue = Replace(mValue, "'", "''")
        ' For database type 2 (MySQL) backslashes are doubled as well, e.g. a\b becomes a\\b,
        ' since MySQL string literals treat the backslash as an escape.
        If myDatabasetype = 2 Then mValue = Replace(mValue, "\", "\\")
        Return mValue
    End Function
    Private Sub ShowLotno(ByVal mChktype As String)
        ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server, 2 MySQL; the same switch is
        ' repeated in every method that talks to the database.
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
        Dim mSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Inseries is read three times: as itself, as Lotno (the source lot, which OKData uses
            ' to find the Stcard row) and as Lotnotrans (the new lot number, blanked below).
            ' Instock*0 gives a numeric zero column, Lotquantrans, for the quantity to move.
            mSql = "Select " & _
                        "Stcarditem," & _
                        "Days, " & _
                        "Times," & _
                        "Locationcode, " & _
                        "Inseries, " & _
                        "Inseries As Lotno, " & _
                        "Lotremain, " & _
                        "(Instock*0) As Lotquantrans, " & _
                        "Inseries As Lotnotrans " & _
                    " From Stcard" & _
                    " Where Stcode = '" & SqlText(TxtStcode.Text) & "' " & _
                                " And Lotremain>0" & _
                                " And SNstatus ='Y' " & _
                                " And Locationcode = '" & SqlText(LbLocation.Text) & "' " & _
                                " And Inseries Like '%" & SqlText(LbLotno.Text) & "%' "
            mSql &= " Order by Stcarditem, Days, Times, Inseries "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            Me.ds = New DataSet
            myAdapter.Fill(ds, "Trans")
            ' Lotnotrans starts as a copy of the source lot number and is cleared in every row so
            ' the user types the new lot number; BtnOk_Click then treats a blank here with a
            ' positive quantity as missing input.
            For i = 0 To ds.Tables("Trans").Rows.Count - 1
                ds.Tables("Trans").Rows(i)("Lotnotrans") = ""
            Next
            Me.GridControl.DataSource = ds.Tables("Trans")
            myConn.Close()

        Catch ex As Exception
            ' Any failure in connecting, querying or binding shows the not-found message with the
            ' exception text and leaves the grid as it was.
            MessageBox.Show(mNotFoundMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when any Stcard row of this stock code already uses mLotno, in any location. A
    ''' blank lot number returns False without querying; a failed lookup returns True, so the lot is
    ''' not taken unchecked.
    ''' </summary>
    Function ChkDupLotno(ByVal mStcode As String, ByVal mLotno As String)
        Dim mSql As String = ""
        Dim mFound As Boolean = False
        Dim mCountrec As Integer
        ' Blank lot numbers count as unused, which lets rows the user left empty pass the
        ' duplicate check in BtnOk_Click.
        If Trim(mLotno).Length = 0 Then Return mFound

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
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Unlike ShowLotno, this search ignores location and remaining quantity, so a lot
            ' number that already exists anywhere in Stcard for this stock code counts as taken.
            mSql = "Select * From Stcard Where Stcode='" & SqlText(mStcode) & "' And Inseries ='" & SqlText(mLotno) & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            Me.ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            mCountrec = 0
            ' mCountrec can only end as 0 or 1; one matching row is enough to report the lot
            ' number as taken.
            If ds.Tables("Stcard").Rows.Count > 0 Then
                mCountrec = mCountrec + 1
            End If
            If mCountrec > 0 Then mFound = True
            myConn.Close()
            Return mFound
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Compares against the Lotnotrans column and reports a duplicate only when two or more rows match.
    ''' A single match does not count.
    ''' </summary>
    Function ChkDupGrid(ByVal mLotno As String)
        Dim mRowcount As Integer
        Dim mFound As Boolean = False
        ' Blank lot numbers are never duplicates, so several rows left blank pass.
        If Trim(mLotno).Length = 0 Then Return mFound
        mRowcount = 0
        ' The count includes the row being checked, since it holds mLotno itself; so with
        ' Lotnotrans values A, B, A, checking A counts 2 and returns True, while checking B counts
        ' 1.
        For i = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Lotnotrans")) = mLotno Then
                mRowcount = mRowcount + 1
            End If
        Next
        If mRowcount >= 2 Then mFound = True
        Return mFound
    End Function

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        Dim mRandle As Integer
        Dim mLoopstop As Boolean
        ' An empty grid means there is no lot to move, which is reported with the
        ' missing-lot-number message.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        mRandle = 0
        mLoopstop = False
        ' Each pass walks the grid by moving the focused row, so the row being checked is the one
        ' the user sees selected; on a failure focus is put back on the handle saved at the start
        ' of that step, leaving the offending row selected.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            mRandle = GridView.FocusedRowHandle
            ' First pass: a row with a quantity but no new lot number stops the save; a row with
            ' neither is allowed and OKData later skips it.
            If Trim(GridView.GetFocusedRowCellValue("Lotnotrans")).Length = 0 And _
                GridView.GetFocusedRowCellValue("Lotquantrans") > 0 Then
                mLoopstop = True
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mRandle
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        ' Second pass: no new lot number may be used on two rows of this grid.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            mRandle = GridView.FocusedRowHandle
            If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotnotrans")) = True Then
                mLoopstop = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotnotrans") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mRandle
                Exit Sub
            End If
            GridView.MoveNext()
        Next
        ' Third pass: each new lot number must not already exist in Stcard for this stock code;
        ' this runs one database query per row that has a lot number.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            mRandle = GridView.FocusedRowHandle
            If ChkDupLotno(TxtStcode.Text, GridView.GetFocusedRowCellValue("Lotnotrans")) = True Then
                mLoopstop = True
                MessageBox.Show(GridView.GetFocusedRowCellValue("Lotnotrans") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GridView.FocusedRowHandle = mRandle
                Exit Sub
            End If
            GridView.MoveNext()
        Next

        If mLoopstop = False Then
            ' All three passes must succeed before anything is built, and focus is returned to the
            ' first row first.
            GridView.MoveFirst()
            Call OKData()
        End If
    End Sub
    Private Sub OKData()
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

        Dim mDr As DataRow
        Dim mRandle As Integer
        Dim Str As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mItem As Integer

            mItem = 0
            ' This fill gives a Trans table with Openlotno's columns, plus Item copied as
            ' Stcarditem, into which the rows accepted below are added; myDsStLot is declared
            ' outside this class, so those rows remain readable after the form closes.
            Str = "Select Openlotno.*,Item As Stcarditem  From Openlotno Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Str, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Str, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Str, myConn)
            End Select
            myDsStLot = New DataSet
            myDsStLot.Clear()
            myAdapter.Fill(myDsStLot, "Trans")
            For i = 0 To GridView.RowCount - 1
                ' Only rows with both a new lot number and a positive quantity are moved; the rest
                ' are skipped.
                If Trim(GridView.GetRowCellValue(i, GridView.Columns("Lotnotrans"))).Length > 0 And _
                    GridView.GetRowCellValue(i, GridView.Columns("Lotquantrans")) > 0 Then
                    Dim mRemain As Decimal = 0
                    ' The remaining stock is read again from the source Stcard row, matched on
                    ' stock code, location, Stcarditem and the source lot in the Lotno column, so
                    ' the quantity is checked against the current stored value rather than the
                    ' grid.
                    Str = "Select * From Stcard Where Stcode = '" & SqlText(TxtStcode.Text) & "' "
                    Str &= " And Locationcode = '" & SqlText(LbLocation.Text) & "' "
                    Str &= " And Stcarditem = " & GridView.GetRowCellValue(i, GridView.Columns("Stcarditem")) & " "
                    Str &= " And Inseries = '" & SqlText(GridView.GetRowCellValue(i, GridView.Columns("Lotno")) & "") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Str
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' If no Stcard row matches, mRemain stays 0 and any positive quantity fails
                    ' the check below.
                    If mySqldr.HasRows = True Then
                        mRemain = mySqldr.Item("Lotremain")
                    End If
                    mySqldr.Close()
                    ' A quantity equal to the remaining stock is allowed; e.g. with 10 left, 10 is
                    ' accepted and 11 is refused.
                    If mRemain >= GridView.GetRowCellValue(i, GridView.Columns("Lotquantrans")) Then
                        mDr = myDsStLot.Tables("Trans").NewRow
                        ' Item takes the grid position plus one, so skipped rows leave gaps: if
                        ' only grid rows 0 and 2 qualify, their Items are 1 and 3.
                        mDr.Item("Item") = i + 1
                        mDr.Item("Stcode") = TxtStcode.Text
                        mDr.Item("Lotno") = GridView.GetRowCellValue(i, GridView.Columns("Lotnotrans"))
                        mDr.Item("Lotlocation") = LbLocation.Text
                        mDr.Item("Lotquan") = GridView.GetRowCellValue(i, GridView.Columns("Lotquantrans"))
                        mDr.Item("Lotcost") = 0#
                        mDr.Item("Stcarditem") = GridView.GetRowCellValue(i, GridView.Columns("Stcarditem"))
                        myDsStLot.Tables("Trans").Rows.Add(mDr)
                    Else
                        ' On a shortfall the warning names the source lot and the method returns
                        ' with the form still open; rows already added to myDsStLot for earlier
                        ' grid rows stay in it.
                        MessageBox.Show(GridView.GetRowCellValue(i, GridView.Columns("Lotno")) & " " & mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
            Next
            ' The form closes only once every qualifying row has been accepted, leaving the built
            ' rows in myDsStLot.
            Me.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mNotFoundMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Cancelling resets the shared parameters before closing; OKData closes without touching
        ' them.
        myFormParameterStrA = 0
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        Me.Close()
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' While the grid has focus the form stops previewing keys, so Enter and the arrow keys act
        ' inside the grid instead of being turned into Tab presses; LostFocus turns previewing
        ' back on.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mRandle As Integer = 0
        Dim mLoopstop As Boolean = False
        ' Checks run only when mChkLoop is True and the edited column is Lotno.
        If mChkLoop = True Then
            If e.Column.Name = "Lotno" Then
                mRandle = GridView.FocusedRowHandle
                GridView.MoveFirst()
                For i = 0 To GridView.RowCount - 1
                    ' Each row's Lotno value is passed to ChkDupGrid, which counts matches in the
                    ' Lotnotrans column; on the first hit the edited row is refocused and its
                    ' Lotno cleared. Clearing fires this event again, but ChkDupGrid returns False
                    ' at once for a blank value, so it does not loop.
                    If ChkDupGrid(GridView.GetFocusedRowCellValue("Lotno")) = True Then
                        mLoopstop = True
                        MessageBox.Show(GridView.GetFocusedRowCellValue("Lotno") & " " & mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.FocusedRowHandle = mRandle
                        GridView.SetFocusedRowCellValue(GridView.Columns("Lotno"), "")
                        Exit Sub
                    End If
                    GridView.MoveNext()
                Next
            End If
        End If
    End Sub
    Private Sub RpLotreducemoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLotreducemoney.ButtonClick
        Dim mFrm As New Frm_calcreduce
        mFrm.Location = New Point(159, 101)
        ' The calculator starts from the row's current Lotreducemoney, and its base amount is cost
        ' times quantity, e.g. a cost of 12.5 on 4 units gives 50.
        mFrm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Lotreducemoney"))
        Dim mKeepA As String = myFormParameterStrA
        Dim mKeepC As String = myFormParameterStrC
        ' myFormParameterStrC is set to "$" only while the calculator is open and restored
        ' afterwards, along with myFormParameterStrA.
        myFormParameterStrC = "$"
        mFrm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Lotcost") * GridView.GetFocusedRowCellValue("Lotquan")
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        ' The calculator returns its result through myFormParameterStrA; an empty string leaves
        ' the cell unchanged, otherwise the text is converted with CDec and written to the focused
        ' row.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Lotreducemoney"), CDec(myFormParameterStrA))
        End If
        myFormParameterStrA = mKeepA
        myFormParameterStrC = mKeepC
        ' Focus is back on the grid after the dialog, so key previewing is turned off as
        ' GridView_GotFocus would do.
        Me.KeyPreview = False
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        mChknum = 0
        ' The timer numbers one row per tick, starting from row 0.
        TimerChk.Enabled = True
    End Sub

    Private Sub TimerChk_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerChk.Tick
        If mLotnorun = "" Then
            ' The new lot number is the stock code, a dash, the year label, two-digit month and
            ' day (month 3 gives 03) and the long time with its colons removed; the time text
            ' follows the current culture, e.g. 9:05:07 gives 90507. Rows get different numbers
            ' only when their ticks fall in different seconds.
            mLotnorun = TxtStcode.Text & "-" & LbYears.Text & _
                        IIf(Date.Now.Month < 10, "0" & Date.Now.Month, Date.Now.Month) & _
                        IIf(Date.Now.Day < 10, "0" & Date.Now.Day, Date.Now.Day) & _
                        Replace(Date.Now.ToLongTimeString(), ":", "", 1)
            ' Once mChknum reaches the row count the timer is switched off; on that tick no row is
            ' written.
            If mChknum <> GridView.RowCount Then
                GridView.SetRowCellValue(mChknum, GridView.Columns("Lotnotrans"), mLotnorun)
            Else
                TimerChk.Enabled = False
            End If
            mChknum += 1
            mLotnorun = ""
        End If
    End Sub
End Class
