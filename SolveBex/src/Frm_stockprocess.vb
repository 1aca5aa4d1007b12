Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient

Public Class Frm_stockprocess
    ''' <summary>
    ''' Defaults to "Y", so a user with no matching Permission row may open the form;
    ''' CleckPermission overwrites it only when a row is found.
    ''' </summary>
    Dim mCanopen As String = "Y"
    ''' <summary>
    ''' Defaults to "Y" like mCanopen; when the user's Permission row holds "N", CleckPermission
    ''' hides BtnCalc.
    ''' </summary>
    Dim mCanadd As String = "Y"
    ''' <summary>
    ''' Default error prefix, put in front of exception text in every catch block here; SetLanguage
    ''' replaces it with the text of an "MSG,ERR" line when the language file has one.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Shown by BtnCalc_Click when the chosen process day is not after the last processed day; an
    ''' "MSG,WAN" line in the language file replaces it.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่สามารถประมวลผลได้ โปรดตรวจสอบ !"

    Private Sub Frm_stockprocess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order matters: the language file is applied before CleckPermission and
        ' ShowStockProcessday, so their error messages already use the translated mErrorMsg.
        TxtStdayprocess.DateTime = myStdayprocess
        TxtProcesstoday.DateTime = Now.Date
        LabelStdayprocess.Text = TxtStdayprocess.Text
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        CleckPermission()
        Formsizemode()
        ShowStockProcessday()
        ' The label is set again after the data load, so it shows the start date as it stands once
        ' the form is ready.
        LabelStdayprocess.Text = TxtStdayprocess.Text
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other myFormSize value keeps the sizes set in
    ''' the designer.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            Me.GridControl.Size = New Size(975, 427)
            Me.BtnCalc.Location = New Point(910, 6)
            Me.ProgressBar.Location = New Point(13, 495)
            Me.ProgressBar.Size = New Size(975, 15)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            Me.GridControl.Size = New Size(1710, 694)
            Me.BtnCalc.Location = New Point(1645, 6)
            Me.ProgressBar.Location = New Point(13, 760)
            Me.ProgressBar.Size = New Size(1710, 15)
        End If

    End Sub
    Private Sub SetLanguage()
        ' The language file is looked up by form name in the Language folder under the program
        ' directory; with no file, the form keeps its designer texts and default messages.
        Dim mLanguage As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mLanguage) Then Return

        Using oReadStream As StreamReader = File.OpenText(mLanguage)

            Dim mLine As String = oReadStream.ReadLine
            Dim mData() As String
            Dim mType As String
            While Not mLine Is Nothing
                ' Each line is comma separated, with the control type code first; the whole split
                ' array goes to the matching ShowLang helper.
                mData = Split(mLine, ",")
                mType = Trim(mData(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mData)
                End If
                If mType = "RBT" Then
                    ShowLangRadio(Me, TabControl, mData)
                End If
                If mType = "CMB" Then
                    ShowLangCombo(Me, TabControl, mData)
                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, mData)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, mData)
                End If
                If mType = "GRD" Then
                    ShowLangGrid(Me, GridView, mData)
                End If
                If mType = "MSG" Then
                    ' For MSG lines the second field chooses which message is replaced: WAN for
                    ' the warning, ERR for the error prefix.
                    If mData(1) = "WAN" Then mWarningMsg = ShowLangMSG(mData(1), mData)
                    If mData(1) = "ERR" Then mErrorMsg = ShowLangMSG(mData(1), mData)
                End If
                mLine = oReadStream.ReadLine
                ' Reading stops at the first blank line as well as at end of file; VB's Trim
                ' returns an empty string for Nothing, so the end-of-file case also exits here.
                If Trim(mLine).Length = 0 Then Exit While
            End While
            oReadStream.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads the Permission row for the current user and this form's name. It can close the form or
    ''' hide BtnCalc; with no row the "Y" defaults stay in force.
    ''' </summary>
    Private Sub CleckPermission()
        ' The shared connection and command objects are rebuilt for the configured database type
        ' each time; each method here does this before it opens its own connection.
        Select Case myDatabasetype
            Case MyDbOLD
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MyDbSQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case MyDbMySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSQL As String = ""
        Dim mForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' DbParam gives "?" for OleDb, which binds by position, so AddDbParam calls must come
            ' in the same order as the placeholders in the text.
            mSQL = "Select * From Permission Where Usercode=" & DbParam("Usercode") & " "
            mSQL &= "And Formname=" & DbParam("Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                AddDbParam(myCmd, "Usercode", myUserCode)
                AddDbParam(myCmd, "Formname", mForm)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is checked; when there is no row, neither field is
            ' read and both permissions stay "Y".
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper

                ' The close is queued with BeginInvoke because this runs inside the Load handler,
                ' and closing the form directly there is not allowed.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                If mCanadd = "N" Then BtnCalc.Visible = False
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ShowStockProcessday()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads every item and location with Cuttype 'Y' from View_stcard into the grid. This grid
    ''' list is the work list that CalcStockremain and UpdateStcardForSN walk row by row.
    ''' </summary>
    Private Sub ShowStockProcessday()
        Dim mSql As String = ""
        Dim mDataset As DataSet
        ProgressBar.Value = 0
        Select Case myDatabasetype
            Case MyDbOLD
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MyDbSQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case MyDbMySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = ""
            ' SNtype is selected a second time as Status, which gives the grid a spare column;
            ' CalcStockremain writes "X" into it to mark rows it has reprocessed.
            mSql = "Select Stcode,Stdes,Stcount,Locationcode,Cuttype,Costtype,Stdcost,SNtype,SNtype As Status From View_stcard Where Cuttype='Y' "
            ' Grouping removes duplicate card rows, so each item and location pair appears once.
            ' The Stcode, Locationcode order means all locations of one item sit next to each
            ' other in the grid.
            mSql = mSql & "Group By  Stcode,Stdes,Stcount,Locationcode,Cuttype,Costtype,Stdcost,SNtype  Order By Stcode,Locationcode"

            Select Case myDatabasetype
                Case MyDbOLD
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case MyDbSQL
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case MyDbMySQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            mDataset = New DataSet
            ' The grid is bound to the filled table with no further link to the connection, so
            ' closing the connection afterwards keeps the rows on screen.
            myAdapter.Fill(mDataset, "Stcodemain")
            GridControl.DataSource = mDataset.Tables("Stcodemain")
            GridView.MoveFirst()
            myConn.Close()
            TxtProcesstoday.Focus()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab. F4
    ''' reloads the work list, F9 closes the form and Ctrl+L opens the language editor.
    ''' </summary>
    Private Sub Frm_stockprocess_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If

        If e.KeyCode = Keys.F4 Then
            ShowStockProcessday()
        End If

        If e.KeyCode = Keys.F9 Then    'ออกจากฟอร์ม
            Me.Close()
        End If

        'เรียกใช้ภาษา
        If e.Control = True And e.KeyCode = Keys.L Then
            ' When the version is "SS", Ctrl+L does nothing.
            If myVersion = "SS" Then Exit Sub
            ' The form name is passed to Frm_language through the shared parameter string, so the
            ' editor knows which form's language file to edit.
            myFormParameterStrA = Me.Name
            Dim mLanguage As New Frm_language
            If myFormSize = "ORG" Then mLanguage.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then mLanguage.StartPosition = FormStartPosition.CenterScreen

            mLanguage.ShowDialog()
            mLanguage.Dispose()
        End If
    End Sub

    Private Sub Frm_stockprocess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned Enter into a Tab
        ' and the focused control should not also get it as a character.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole stock process in order: CalcStockremain (carried-forward balances),
    ''' UpdateStremaincost (row totals), UpdateStcardForSN (serial-number cards), then SaveLog.
    ''' </summary>
    Private Sub BtnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalc.Click
        If GridView.RowCount = 0 Then Exit Sub
        ' The start date is reloaded from the global last-processed day, so an edit made on screen
        ' is ignored.
        TxtStdayprocess.DateTime = myStdayprocess ' วันที่ประมวลผลล่าสุด
        ' The process day must be later than the last processed day; the same day or an earlier
        ' one would count the same card rows twice, so the warning is shown and nothing runs.
        If TxtStdayprocess.DateTime = TxtProcesstoday.DateTime Or TxtStdayprocess.DateTime > TxtProcesstoday.DateTime Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Keeps the old start day, because a successful CalcStockremain moves TxtStdayprocess
        ' forward to the process day.
        Dim mStdayprocess As Date = TxtStdayprocess.DateTime
        CalcStockremain()
        ' CalcStockremain sets myStdayprocess to the process day only after its commit. If the
        ' values still differ, it rolled back and showed its own error, so the later steps must
        ' not run.
        If myStdayprocess <> TxtProcesstoday.DateTime Then Exit Sub

        UpdateStremaincost()
        ' UpdateStcardForSN reads its date range from TxtStdayprocess, so the old start day is put
        ' back for that call and the new one restored right after.
        TxtStdayprocess.DateTime = mStdayprocess
        UpdateStcardForSN()
        TxtStdayprocess.DateTime = myStdayprocess

        SaveLog()
        MessageBox.Show("Process Complete !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Writes one log entry for this form with action "A" and the process day text, inside its own
    ''' short ReadCommitted transaction on a fresh connection.
    ''' </summary>
    Private Sub SaveLog()
        Try
            Select Case myDatabasetype
                Case MyDbOLD
                    myConn = New System.Data.OleDb.OleDbConnection
                Case MyDbSQL
                    myConn = New System.Data.SqlClient.SqlConnection
                Case MyDbMySQL
                    myConn = New MySql.Data.MySqlClient.MySqlConnection
            End Select

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case MyDbOLD
                    Dim MyTrans As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    myCmd = New System.Data.OleDb.OleDbCommand
                    SaveLogAccess(Me.Text, Me.Name, TxtProcesstoday.Text, "A", "", myConn, myCmd, MyTrans)
                    MyTrans.Commit()
                Case MyDbSQL
                    myCmd = New System.Data.SqlClient.SqlCommand
                    Dim MyTrans As SqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogSQLServer(Me.Text, Me.Name, TxtProcesstoday.Text, "A", "", myConn, myCmd, MyTrans)
                    MyTrans.Commit()
                Case MyDbMySQL
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    Dim MyTrans As MySql.Data.MySqlClient.MySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogMySQL(Me.Text, Me.Name, TxtProcesstoday.Text, "A", "", myConn, myCmd, MyTrans)
                    MyTrans.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The Finally block closes the connection again after the Try already did so; a failed
            ' log write is reported but does not undo the stock process.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds Stcoderemain for each non-serial grid row in one transaction. It adds the period's
    ''' Stcard movement at that location to the old balance, picks a unit cost by Costtype, then
    ''' deletes the period's card rows and moves the last-processed day forward.
    ''' </summary>
    Private Sub CalcStockremain()
        Select Case myDatabasetype
            Case MyDbOLD
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MyDbSQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case MyDbMySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStdayprocess As Date = TxtStdayprocess.DateTime
        Dim mProcesstoday As Date = TxtProcesstoday.DateTime
        Dim mStcode As String
        Dim mSql As String = ""
        Dim mLocationcode As String = ""
        Dim mCosttype As String = ""
        Dim mStdcost As Decimal = 0
        Dim mSNtype As String = ""
        Dim i As Integer = 0
        Dim mTrans As IDbTransaction = Nothing
        '-----------------------------
        ProgressBar.Value = 0
        GridView.MoveFirst()
        ' The bar runs from 0 to RowCount-1 and is set to the loop index after each row, so it
        ' ends full on the last row.
        ProgressBar.Maximum = GridView.RowCount - 1
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' All reads and writes below share this one transaction, so a failure on any row rolls
            ' back every balance, card deletion and date change together.
            mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            myCmd.Transaction = mTrans
            For i = 0 To GridView.RowCount - 1
                'ข้อมูลสินค้า
                mStcode = GridView.GetFocusedRowCellValue("Stcode")
                mCosttype = GridView.GetFocusedRowCellValue("Costtype")
                mStdcost = GridView.GetFocusedRowCellValue("Stdcost")
                mLocationcode = GridView.GetFocusedRowCellValue("Locationcode")
                mSNtype = GridView.GetFocusedRowCellValue("SNtype")

                ' Only items with SNtype "N" are processed here; serial-tracked items ("Y") are
                ' left for UpdateStcardForSN and get no "X" mark.
                If mSNtype = "N" Then
                    Dim mTotalremain As Decimal = 0
                    ' This is the carried-forward balance of this item at this location, read
                    ' before that row is deleted and written again further down.
                    mSql = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode=" & DbParam("Stcode") & " And " & _
                            " Locationcode=" & DbParam("Locationcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        AddDbParam(myCmd, "Locationcode", mLocationcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then mTotalremain = CDec(mySqldr.Item("ChkStremain"))
                    Else
                        mTotalremain = 0.0
                    End If
                    mySqldr.Close()

                    Dim mRemainquan As Decimal = 0
                    Dim mRemainsumcost As Decimal = 0

                    ' The quantity and total cost on hand are summed over all locations of the
                    ' item. Earlier locations of the same item have already been rewritten in this
                    ' transaction, so their new balances are counted here.
                    mSql = "Select Sum(Stremain) As mStremainall,Sum(Stremainsumcost) As mStremainsumcost From Stcoderemain Where Stcode=" & DbParam("Stcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("mStremainall")) Then
                            mRemainquan = CDec(mySqldr.Item("mStremainall"))
                        Else
                            mRemainquan = 0
                        End If

                        If Not IsDBNull(mySqldr.Item("mStremainsumcost")) Then
                            mRemainsumcost = CDec(mySqldr.Item("mStremainsumcost"))
                        Else
                            mRemainsumcost = 0.0
                        End If

                    Else
                        mRemainquan = 0.0
                        mRemainsumcost = 0.0
                    End If

                    mySqldr.Close()

                    Dim mLocationquan As Decimal = 0
                    ' Net movement at this location over the period; BETWEEN includes both the
                    ' start day and the process day.
                    mSql = "Select Sum(Instock-Outstock) As mLocationquan From Stcard "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And  Locationcode=" & DbParam("Locationcode") & " And "
                    mSql = mSql & "Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(mProcesstoday) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        AddDbParam(myCmd, "Locationcode", mLocationcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("mLocationquan")) Then
                            mLocationquan = CDec(mySqldr.Item("mLocationquan"))
                        Else
                            mLocationquan = 0.0
                        End If
                    Else
                        mLocationquan = 0.0
                    End If
                    mySqldr.Close()

                    '****************************************************
                    'คำนวณหาราคาต้นทุนเฉลี่ย 
                    Dim mLastquan As Decimal = 0
                    Dim mLastcost As Decimal = 0
                    Dim mAvgcost As Decimal = 0
                    Dim mInsumcost As Decimal = 0
                    Dim mInquan As Decimal = 0

                    '--------รวม Stcard ก่อน------------
                    mSql = "Select  Sum(Instock-Outstock) As mLastquan,Sum(Instock) As mInquan,Sum(Insumcost) As mInsumcost From Stcard "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And "
                    mSql = mSql & " Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(mProcesstoday) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then

                        If Not IsDBNull(mySqldr.Item("mLastquan")) Then
                            mLastquan = CDec(mySqldr.Item("mLastquan"))
                        Else
                            mLastquan = 0.0
                        End If

                        If Not IsDBNull(mySqldr.Item("mInsumcost")) Then
                            mInsumcost = CDec(mySqldr.Item("mInsumcost"))
                        Else
                            mInsumcost = 0.0
                        End If

                        If Not IsDBNull(mySqldr.Item("mInquan")) Then
                            mInquan = CDec(mySqldr.Item("mInquan"))
                        Else
                            mInquan = 0.0
                        End If
                    Else
                        mLastquan = 0.0
                        mInsumcost = 0.0
                    End If
                    mySqldr.Close()
                    Dim mTotalall As Decimal = 0
                    ' Weighted average over old stock plus new receipts. For example, 10 units on
                    ' hand costing 500 and 20 received costing 1300 give (1300 + 500) / 30 = 60
                    ' per unit. When no units exist the cost is 0, which avoids a division by
                    ' zero.
                    mTotalall = mInquan + mRemainquan
                    If mTotalall > 0.0 Then
                        mAvgcost = (mInsumcost + mRemainsumcost) / mTotalall
                    Else
                        mAvgcost = 0.0
                    End If

                    mLastcost = mAvgcost
                    '****************************************************

                    'คำนวณคงเหลือ
                    Dim mStremain As Decimal = 0
                    Dim mStremainsumcost As Decimal = 0
                    Dim mStremaincost As Decimal = 0

                    ' New balance = old balance at this location + net period movement there. For
                    ' example, 4 on hand plus 10 in and 4 out gives 10.
                    mStremain = mTotalremain + mLocationquan
                    ' Costtype "1" values stock at the item's standard cost: 10 units at a Stdcost
                    ' of 25 give a total of 250.
                    If mCosttype = "1" Then      'ราคาปัจจุบัน
                        mStremaincost = mStdcost
                        mStremainsumcost = mStremain * mStremaincost
                    End If

                    ' Costtype "2" uses the weighted average from above; a zero balance gets zero
                    ' cost.
                    If mCosttype = "2" Then     'เฉลี่ยถ่วงน้ำหนัก
                        If mStremain <> 0 Then
                            If mLastquan < 0.0 Then mLastquan = 0
                            mStremaincost = mLastcost
                            mStremainsumcost = mStremain * mStremaincost
                        Else
                            mStremainsumcost = 0
                            mStremaincost = 0
                        End If
                    End If

                    ' Costtype "3" keeps no value. Any other Costtype value also leaves both costs
                    ' at their zero start.
                    If mCosttype = "3" Then   'ราคาไม่อ้างอิง
                        mStremainsumcost = 0
                        mStremaincost = 0
                    End If

                    ' The old balance row is always removed; a new one is inserted only when the
                    ' balance is not zero, so zero balances leave no row.
                    mSql = "Delete From Stcoderemain "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And Locationcode=" & DbParam("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        AddDbParam(myCmd, "Locationcode", mLocationcode)
                        .ExecuteNonQuery()
                    End With
                    ''**************************************************
                    'Insert เก็บข้อมูลยอดยกครั้งแรก
                    If mStremain <> 0 Then
                        mSql = "Insert into Stcoderemain(Stcode,Locationcode,Stremain,Stremaincost,Stremainsumcost) "
                        mSql = mSql & "Values (" & DbParam("Stcode") & ","
                        mSql = mSql & DbParam("Locationcode") & ","
                        mSql = mSql & DbParam("Stremain") & ","
                        mSql = mSql & DbParam("Stremaincost") & ","
                        mSql = mSql & DbParam("Stremainsumcost") & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            AddDbParam(myCmd, "Stcode", mStcode)
                            AddDbParam(myCmd, "Locationcode", mLocationcode)
                            AddDbParam(myCmd, "Stremain", mStremain)
                            AddDbParam(myCmd, "Stremaincost", mStremaincost)
                            AddDbParam(myCmd, "Stremainsumcost", mStremainsumcost)
                            .ExecuteNonQuery()
                        End With
                        '******************************************
                        mSql = "Update Stcoderemain Set "
                        mSql = mSql & "Stremaincost=" & DbParam("Stremaincost") & " "
                        mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            AddDbParam(myCmd, "Stremaincost", mStremaincost)
                            AddDbParam(myCmd, "Stcode", mStcode)
                            .ExecuteNonQuery()
                        End With

                    End If
                    ' Marks the row as done, so the second loop deletes its period card rows only
                    ' for rows that were actually reprocessed.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Status"), "X")

                End If
                GridView.MoveNext()
                ProgressBar.Value = i
            Next
            '--------เคลียร์ค่าใน Status -------
            GridView.MoveFirst()
            Dim mStatus As String = ""
            ' Card rows are deleted only after every balance has been computed, because the
            ' item-wide sums above need all of the period's rows to still be there.
            For i = 0 To GridView.RowCount - 1
                mStcode = GridView.GetFocusedRowCellValue("Stcode")
                mLocationcode = GridView.GetFocusedRowCellValue("Locationcode")
                mStatus = GridView.GetFocusedRowCellValue("Status")
                If mStatus = "X" Then
                    mSql = "Delete From Stcard "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And Locationcode=" & DbParam("Locationcode") & " And Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(mProcesstoday) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        AddDbParam(myCmd, "Locationcode", mLocationcode)
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next i
            '-------อัพเดตวันที่ประมวลผลล่าสุด-------
            mSql = "Update Stcodemain Set "
            ' The new last-processed day is written with no WHERE clause, so every Stcodemain row
            ' and the Company row get the same date.
            mSql = mSql & "Stdayprocess='" & CheckDate(TxtProcesstoday.DateTime) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .ExecuteNonQuery()
            End With
            '----------------------
            mSql = "Update Company Set "
            mSql = mSql & "Stdayprocess='" & CheckDate(TxtProcesstoday.DateTime) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .ExecuteNonQuery()
            End With
            '----------------------
            mTrans.Commit()
            myStdayprocess = TxtProcesstoday.DateTime
            TxtStdayprocess.DateTime = TxtProcesstoday.DateTime

            LabelStdayprocess.Text = TxtStdayprocess.Text
            myConn.Close()
        Catch ex As Exception
            ' Rollback is wrapped in its own Try so that a failure there does not hide the
            ' original error shown below.
            If mTrans IsNot Nothing Then
                Try
                    mTrans.Rollback()
                Catch
                End Try
            End If
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Recalculates Stremainsumcost as Stremain × Stremaincost for every Stcoderemain row. This
    ''' brings each row's total back in line after CalcStockremain spread one unit cost over all
    ''' locations of an item; for example, 8 units at 60 give 480.
    ''' </summary>
    Private Sub UpdateStremaincost()

        Select Case myDatabasetype
            Case MyDbOLD
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MyDbSQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case MyDbMySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim mDataset As DataSet
        Dim mStremainsumcost As Decimal = 0
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = ""

            mSql = "Select * From Stcoderemain Order By Stcode,Locationcode"
            Select Case myDatabasetype
                Case MyDbOLD
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case MyDbSQL
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case MyDbMySQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            mDataset = New DataSet
            myAdapter.Fill(mDataset, "Stcoderemain")
            ' Rows are read into a DataSet first, so the updates below do not run while a reader
            ' is open on the same connection.
            For i As Integer = 0 To mDataset.Tables("Stcoderemain").Rows.Count - 1 Step 1
                mStremainsumcost = 0
                ' Multiplies the two cells as they come from the table; a row with a DBNull
                ' quantity or cost throws, and the catch reports it.
                mStremainsumcost = mDataset.Tables("Stcoderemain").Rows(i).Item("Stremain") * mDataset.Tables("Stcoderemain").Rows(i).Item("Stremaincost")

                mSql = "Update Stcoderemain Set "
                mSql = mSql & "Stremainsumcost=" & DbParam("Stremainsumcost") & " "
                mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And Locationcode=" & DbParam("Locationcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    AddDbParam(myCmd, "Stremainsumcost", mStremainsumcost)
                    AddDbParam(myCmd, "Stcode", mDataset.Tables("Stcoderemain").Rows(i).Item("Stcode").ToString)
                    AddDbParam(myCmd, "Locationcode", mDataset.Tables("Stcoderemain").Rows(i).Item("Locationcode").ToString)
                    .ExecuteNonQuery()
                End With
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For serial-tracked items (SNtype "Y"), removes the period's Stcard rows that still have
    ''' SNstatus 'N', together with the outgoing rows linked to them. It must run with
    ''' TxtStdayprocess set back to the old start day.
    ''' </summary>
    Private Sub UpdateStcardForSN()
        Dim mStdayprocess As Date = TxtStdayprocess.DateTime
        Dim mProcesstoday As Date = TxtProcesstoday.DateTime

        Select Case myDatabasetype
            Case MyDbOLD
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case MyDbSQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case MyDbMySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mStcode As String = ""
        Dim mSNtype As String = ""
        Dim mSql As String = ""
        Dim mDataset As DataSet
        Dim mStcard As Integer = 0

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '----------------------

            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                mStcode = GridView.GetFocusedRowCellValue("Stcode")
                mSNtype = GridView.GetFocusedRowCellValue("SNtype")
                ' Non-serial items were already handled in CalcStockremain and are skipped here.
                If mSNtype = "Y" Then
                    mSql = "Select *  From Stcard "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And SNstatus = 'N' And Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(mProcesstoday) & " "
                    Select Case myDatabasetype
                        Case MyDbOLD
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                        Case MyDbSQL
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                        Case MyDbMySQL
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                    End Select

                    ' The parameter is added to the adapter's own select command, not to myCmd,
                    ' because Fill runs that command.
                    AddDbParam(myAdapter.SelectCommand, "Stcode", mStcode)
                    mDataset = New DataSet
                    myAdapter.Fill(mDataset, "Stcard")

                    Dim mInseries As String = ""
                    Dim mOutSeries As Integer = 0
                    For j As Integer = 0 To mDataset.Tables("Stcard").Rows.Count - 1 Step 1
                        ' A linked outgoing row is found by its Outseries matching this row's
                        ' Inseries and its Refstcarditem matching this row's Stcarditem number.
                        mInseries = mDataset.Tables("Stcard").Rows(j).Item("Inseries")
                        mOutSeries = mDataset.Tables("Stcard").Rows(j).Item("Stcarditem")
                        mSql = "Delete From Stcard "
                        mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And Outseries=" & DbParam("Outseries") & " And "
                        ' The Stcarditem number is put straight into the SQL text; Stcode and
                        ' Outseries are added in placeholder order, which OleDb needs.
                        mSql = mSql & "Refstcarditem=" & mOutSeries & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            AddDbParam(myCmd, "Stcode", mStcode)
                            AddDbParam(myCmd, "Outseries", mInseries)
                            .ExecuteNonQuery()
                        End With
                    Next

                    ' The unprocessed incoming rows themselves are deleted after their linked
                    ' outgoing rows, using the same filter as the select above.
                    mSql = "Delete From Stcard "
                    mSql = mSql & "Where Stcode=" & DbParam("Stcode") & " And SNstatus = 'N' And Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(mProcesstoday) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddDbParam(myCmd, "Stcode", mStcode)
                        .ExecuteNonQuery()
                    End With
                End If

                GridView.MoveNext()
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Function DbParam(ByVal mName As String) As String
        If myDatabasetype = MyDbOLD Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Adds a parameter named "@" + name through the provider-neutral IDbCommand interface, so one
    ''' helper serves all three database types; for OleDb only the order of calls counts.
    ''' </summary>
    Private Sub AddDbParam(ByVal mCommand As IDbCommand, ByVal mName As String, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        ' A Nothing value is sent as an empty string rather than as a null parameter value.
        mParam.Value = If(mValue, "")
        mCommand.Parameters.Add(mParam)
    End Sub

End Class
