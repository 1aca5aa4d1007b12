' Maintains the Brandcode table, which holds one code and one description per brand, through a
' single form. The user types or picks a code, the matching record loads into two text boxes, and
' the save, delete, print and design actions then work on it. The form caption carries the current
' mode: ClearText sets it to Add and ShowBrandcode sets it to Edit, and SaveData reads it back to
' decide between inserting and updating. Each database action builds a fresh connection and
' command in the shared myModule fields for the provider chosen by myDatabasetype. Writes run
' inside a transaction, and in the full-HD layout the search grid is updated to match before that
' transaction commits.
Imports System.IO
Imports System.Data.SqlClient
Imports Stimulsoft.Report

Public Class Frm_brandcode
    ''' <summary>
    ''' Permission flags start at Y. CheckPermission overwrites them from this user's Permission row
    ''' for this form. Only the exact value N blocks an action, so a missing row or any other value
    ''' leaves the action allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the form caption as it stands after translation. SetMode builds the mode-marked title
    ''' from this base, so it must be captured after SetLanguage has run, not before.
    ''' </summary>
    Private mFormtext As String = ""
    ''' <summary>
    ''' These are default message texts. SetLanguage replaces each one from a MSG line whose second
    ''' field is ADD, EDT, DEL, WAN, DUP, NFD or ERR. mErrorMsg is put in front of every exception
    ''' message the form shows.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order matters. SetLanguage runs before mFormtext is captured, so the caption base is the
    ''' translated one. It also runs before CheckPermission, so any error shown there uses the
    ''' translated text. ClearText runs last and leaves the form in Add mode.
    ''' </summary>
    Private Sub Frm_brandcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call myModule.CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Text
        Call CheckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    Private Sub Formsizemode()
        ' ORG and FHD each get a fixed window size. Any other value keeps the designer size and
        ' skips both full-HD steps.
        If myModule.myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False

        End If
        If myModule.myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            Call SetLanguageFHD()
            ' Loads an empty result into the search grid so its columns exist before the first
            ' search.
            Call SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim strMsg1 As String
        ' The language file is named after the form. If it is missing, the designer texts and
        ' default messages stay as they are.
        strMsg1 = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(strMsg1) Then
            Exit Sub
        End If

        Using fsMsg = File.OpenText(strMsg1)
            Dim aryLine, LngType As String
            Dim aryReadLine() As String

            aryLine = fsMsg.ReadLine()

            Do Until aryLine Is Nothing

                ' Each line is comma-separated. Field 0 is a type code that picks the helper, and
                ' the whole split line is passed on to that helper.
                aryReadLine = Split(aryLine, ",")
                LngType = Trim(aryReadLine(0))

                ' Control captions are applied within TabControl. The full-HD layout repeats this
                ' against TabControlFHD in SetLanguageFHD.
                If LngType = "LAB" Or LngType = "BTN" Or LngType = "CHB" Or LngType = "TOT" Or LngType = "GRB" Or LngType = "TAB" Then
                    Call myModule.ShowLangText(Me, TabControl, ToolTip, aryReadLine)
                End If
                If LngType = "RBT" Then
                    Call myModule.ShowLangRadio(Me, TabControl, aryReadLine)
                End If
                If LngType = "CMB" Then
                    Call myModule.ShowLangCombo(Me, TabControl, aryReadLine)
                End If

                If LngType = "FRM" Then
                    Call myModule.ShowLangForm(Me, aryReadLine)
                End If

                If LngType = "TST" Or LngType = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, aryReadLine)
                End If

                If LngType = "MSG" Then
                    If aryReadLine(1) = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "EDT" Then
                        mEditMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "DEL" Then
                        mDeleteMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "WAN" Then
                        mWarningMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "DUP" Then
                        mDupMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                    If aryReadLine(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(aryReadLine(1), aryReadLine)
                    End If
                End If
                aryLine = fsMsg.ReadLine()
                ' VB's Trim turns Nothing into an empty string. So both the end of the file and
                ' the first blank line stop reading, and any lines after a blank line are ignored.
                If Trim(aryLine).Length = 0 Then
                    Exit Do
                End If
            Loop

            fsMsg.Close()
        End Using

    End Sub
    Private Sub SetLanguageFHD()
        Dim strMsg1, LngType As String
        Dim LngNum As Integer = 0
        LngType = ""
        ' The full-HD layout reads a separate file with an FHD suffix. It handles GRD lines for
        ' the grid captions but no MSG lines, so messages always come from the base file.
        strMsg1 = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(strMsg1) Then
            Exit Sub
        End If

        Using fsMsg = File.OpenText(strMsg1)

            Dim aryLine As String
            Dim aryReadLine() As String

            ' Read the first line of text.
            aryLine = fsMsg.ReadLine()

            ' Continue to read until you reach end of file.
            Do Until aryLine Is Nothing

                aryReadLine = Split(aryLine, ",")
                LngType = Trim(aryReadLine(0))
                If LngType = "LAB" Or LngType = "BTN" Or LngType = "CHB" Or LngType = "TOT" Or LngType = "GRB" Or LngType = "TAB" Then
                    Call myModule.ShowLangText(Me, TabControlFHD, ToolTip, aryReadLine)
                End If
                If LngType = "RBT" Then
                    Call myModule.ShowLangRadio(Me, TabControlFHD, aryReadLine)
                End If
                If LngType = "CMB" Then
                    Call myModule.ShowLangCombo(Me, TabControlFHD, aryReadLine)
                End If

                If LngType = "FRM" Then
                    Call myModule.ShowLangForm(Me, aryReadLine)
                End If

                If LngType = "TST" Or LngType = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, aryReadLine)
                End If
                If LngType = "GRD" Then
                    ' Only this file renames grid columns, because the search grid belongs to the
                    ' full-HD layout.
                    Call myModule.ShowLangGrid(Me, GridViewSeekBrandcode, aryReadLine)
                End If
                aryLine = fsMsg.ReadLine()
                If Trim(aryLine).Length = 0 Then
                    Exit Do
                End If
            Loop

            fsMsg.Close()
        End Using
    End Sub
    Private Sub CheckPermission()
        ' Provider 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other value keeps whatever
        ' connection and command objects myModule already holds.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql1, mCheckForm As String
        strSql1 = ""
        mCheckForm = Me.Name
        Try
            With myModule.myConn
                ' An ADO.NET connection's string cannot be changed while it is open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            strSql1 = "Select * From Permission Where Usercode=@Usercode "
            strSql1 = strSql1 & "And Formname=@Formname"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myModule.myUserCode)
                .Parameters.AddWithValue("@Formname", mCheckForm)
                myModule.mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row, and HasRows tells whether the query matched anything.
            ' The flags are taken from that first row.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                mCanopen = myModule.mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = myModule.mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = myModule.mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = myModule.mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = myModule.mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = myModule.mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both add and edit are denied, because one button
                ' serves both. AddData and EditData then check their own flag separately.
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
                ' BeginInvoke queues Close to run after Load has finished, so a form the user may
                ' not open is shut right after loading instead of in the middle of it.
                If mCanopen = "N" Then
                    myModule.myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub Frm_brandcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control, and Up moves it to the previous one. The
        ' function keys repeat the toolbar actions: F2 save, F3 delete, F4 clear, F5 print, F6
        ' design, F9 exit.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 toggles the mode shown in the caption, which decides whether the next save
            ' inserts or updates.
            Me.Text = myModule.SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor and passes this form's name through the shared
            ' myFormParameterStrA. It is skipped when myVersion is SS.
            If myModule.myVersion <> "SS" Then
                myModule.myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                If myModule.myFormSize = "ORG" Then
                    frm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
                End If
                If myModule.myFormSize = "FHD" Then
                    frm.StartPosition = FormStartPosition.CenterScreen
                End If
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_brandcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled here because KeyDown has already turned it into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' Returning to Add mode makes the next save go through AddData.
        Me.Text = myModule.SetMode(mFormtext, "Add")
        TxtBrandcode.Text = ""
        TxtBranddes.Text = ""
        TxtBrandcode.Focus()
    End Sub
    Private Sub SetTempSeek()
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' The query filters on a fixed literal code. Unless a brand really has that code, the
            ' grid gets the table's columns and no rows.
            strSql1 = "Select * from Brandcode Where Brandcode = 'XXXXBLANKXXXX' "
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql1, myModule.myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql1, myModule.myConn)
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql1, myModule.myConn)
            End Select

            myDs = New DataSet
            myModule.myAdapter.Fill(myDs, "Brandcode")
            ' Binding the empty table creates the Brandcode and Branddes columns that AdditemFHD
            ' and EdititemFHD write into.
            GridControlSeekBrandcode.DataSource = myDs.Tables("Brandcode")
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' The mode letter comes from the caption. A means insert, and anything else, including an
        ' Edit caption left over from an earlier record, means update.
        If myModule.ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If
        ' A blank or whitespace-only code is rejected. Otherwise the text is stored exactly as
        ' typed, so " A1" is saved with its leading space.
        If Trim(TxtBrandcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' The duplicate check and the insert share one ReadCommitted transaction on this
            ' connection.
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            strSql1 = "Select * From  Brandcode Where Brandcode=@Brandcode"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()
            ' If the code already exists, for example B01 typed again, the user sees the duplicate
            ' message and nothing is inserted. The open transaction is rolled back by the provider
            ' when the connection closes here and again in Finally.
            If myModule.mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myModule.mySqldr.Close()
                myModule.myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before another command can run on the same connection.
            myModule.mySqldr.Close()
            strSql1 = "Insert Into Brandcode (Brandcode,Branddes) "
            strSql1 = strSql1 & "Values (@Brandcode,"
            strSql1 = strSql1 & "@Branddes)"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                .Parameters.AddWithValue("@Branddes", TxtBranddes.Text)
                .ExecuteNonQuery()
            End With
            ' The grid row is added while the transaction is still open, just before Commit.
            Call AdditemFHD()
            myModule.myTr.Commit()
            myModule.myConn.Close()

            ' myClearText decides whether the fields reset after a successful insert. If they do
            ' not, the values stay and the caption stays in Add mode.
            If myModule.myClearText = "Y" Then

                Call ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback is wrapped in its own Try because the transaction may already be
            ' finished or unusable. Any error from it is ignored so the original message is the
            ' only one shown.
            Try
                myModule.myTr.Rollback()
            Catch
            End Try
        Finally
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub EditData()
        If mCanedit = "N" Then
            Exit Sub
        End If
        If Trim(TxtBrandcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            strSql1 = "Select * From  Brandcode Where Brandcode=@Brandcode"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()
            ' Updating a code that is not in the table is refused. This happens when the caption
            ' still says Edit after the user has typed a new code.
            If myModule.mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myModule.mySqldr.Close()
                myModule.myConn.Close()
                Exit Sub
            End If
            myModule.mySqldr.Close()
            ' Only the description changes. The code is the row key here, so changing a code means
            ' deleting the record and adding it again.
            strSql1 = "Update Brandcode Set "
            strSql1 = strSql1 & "Branddes=@Branddes "
            strSql1 = strSql1 & "Where Brandcode=@Brandcode "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Branddes", TxtBranddes.Text)
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                .ExecuteNonQuery()
            End With
            Call EdititemFHD()
            myModule.myTr.Commit()
            myModule.myConn.Close()
            If myModule.myClearText = "Y" Then
                Call ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myModule.myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally puts the caption back to Add on every exit from the Try, including not-found
            ' and errors. If myClearText is not Y, the text boxes keep the record, so saving again
            ' goes to AddData and reports a duplicate.
            Me.Text = myModule.SetMode(mFormtext, "Add")
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub AdditemFHD()
        If myModule.myFormSize = "ORG" Then
            Exit Sub
        End If
        ' The first AddNewRow opens a new grid row, which is filled from the text boxes. The
        ' second AddNewRow moves focus to a fresh row and leaves the filled one in place, and
        ' DeleteRow then removes that empty fresh row.
        GridViewSeekBrandcode.AddNewRow()
        GridViewSeekBrandcode.SetFocusedRowCellValue(GridViewSeekBrandcode.Columns("Brandcode"), TxtBrandcode.Text)
        GridViewSeekBrandcode.SetFocusedRowCellValue(GridViewSeekBrandcode.Columns("Branddes"), TxtBranddes.Text)
        GridViewSeekBrandcode.AddNewRow()
        GridViewSeekBrandcode.DeleteRow(GridViewSeekBrandcode.FocusedRowHandle)
    End Sub
    Private Sub EdititemFHD()
        If myModule.myFormSize = "ORG" Then
            Exit Sub
        End If
        ' Every row whose code matches gets the new description. The loop does not stop at the
        ' first match.
        For I As Integer = 0 To GridViewSeekBrandcode.RowCount - 1
            If GridViewSeekBrandcode.GetRowCellValue(I, GridViewSeekBrandcode.Columns("Brandcode")) = TxtBrandcode.Text Then
                GridViewSeekBrandcode.SetRowCellValue(I, GridViewSeekBrandcode.Columns("Branddes"), TxtBranddes.Text)
            End If
        Next
        ' When the grid is empty, for example after a search with no hits, the edited record is
        ' added the same way AdditemFHD does it. If the grid has rows but none match, nothing is
        ' added.
        If GridViewSeekBrandcode.RowCount = 0 Then
            GridViewSeekBrandcode.AddNewRow()
            GridViewSeekBrandcode.SetFocusedRowCellValue(GridViewSeekBrandcode.Columns("Brandcode"), TxtBrandcode.Text)
            GridViewSeekBrandcode.SetFocusedRowCellValue(GridViewSeekBrandcode.Columns("Branddes"), TxtBranddes.Text)
            GridViewSeekBrandcode.AddNewRow()
            GridViewSeekBrandcode.DeleteRow(GridViewSeekBrandcode.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        If myModule.myFormSize = "ORG" Then
            Exit Sub
        End If
        ' Only the first matching row is removed. Exit For also matters because DeleteRow shifts
        ' the later row indexes and changes RowCount.
        For I As Integer = 0 To GridViewSeekBrandcode.RowCount - 1
            If GridViewSeekBrandcode.GetRowCellValue(I, GridViewSeekBrandcode.Columns("Brandcode")) = TxtBrandcode.Text Then
                GridViewSeekBrandcode.DeleteRow(I)
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' Blank codes are rejected before the confirmation prompt, the same as in AddData and
        ' EditData.
        If Trim(TxtBrandcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            strSql1 = "Select * From  Brandcode Where Brandcode=@Brandcode"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()
            ' A code that is not in the table is reported and nothing is deleted. The open
            ' transaction ends when the connection closes.
            If myModule.mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myModule.mySqldr.Close()
                myModule.myConn.Close()
                Exit Sub
            End If
            myModule.mySqldr.Close()
            strSql1 = "Delete From Brandcode "
            strSql1 = strSql1 & "Where Brandcode=@Brandcode"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", TxtBrandcode.Text)
                .ExecuteNonQuery()
            End With
            ' The grid row is removed before Commit, while the transaction is still open.
            Call DeleteitemFHD()
            myModule.myTr.Commit()
            myModule.myConn.Close()
            ' Unlike add and edit, a delete always clears the fields, whatever myClearText says,
            ' because the shown record no longer exists.
            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myModule.myTr.Rollback()
            Catch
            End Try
        Finally
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub TxtBrandcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBrandcode.Leave
        ' Leaving the code box loads that record if it exists. An unknown code leaves the fields
        ' and the caption mode unchanged.
        If TxtBrandcode.Text.Length > 0 Then
            Call ShowBrandcode(TxtBrandcode.Text)
        End If

    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' seekdata
        Dim frm As New Frm_seekbrandcode
        If myModule.myFormSize = "ORG" Then
            frm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        ' The seek dialog hands back the chosen code through the shared myFormParameterStrA. A
        ' blank or whitespace value means nothing is loaded.
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            Call ShowBrandcode(myModule.myFormParameterStrA)
        End If
    End Sub
    Private Sub ShowBrandcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' This read runs without a transaction and does not change anything.
            strSql1 = "Select * From Brandcode Where Brandcode=@Brandcode"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql1
                .Connection = myModule.myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Brandcode", SeekCode)
                myModule.mySqldr = .ExecuteReader
            End With
            myModule.mySqldr.Read()
            ' A found code switches the caption to Edit and fills both boxes from the first row.
            ' When nothing is found the caption keeps its previous mode, so an Edit caption from
            ' the last record stays and the next save goes to EditData, which reports not found.
            If myModule.mySqldr.HasRows = True Then
                Text = myModule.SetMode(mFormtext, "Edit")
                ' The Item values are Objects that are converted to String on assignment. A DBNull
                ' description raises an error, which the Catch below shows.
                TxtBrandcode.Text = myModule.mySqldr.Item("Brandcode")
                TxtBranddes.Text = myModule.mySqldr.Item("Branddes")
            End If
            myModule.mySqldr.Close()
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' P means print preview, and any other value opens the report designer. Each is checked
        ' against its own permission flag.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim rpt As New Stimulsoft.Report.StiReport
        Dim myreportpath, strSql1 As String
        ' The report template is loaded from myReportPath each time, so changes saved in the
        ' designer apply to the next print.
        myreportpath = myModule.myReportPath & "\Rep_brandcode.mrt"
        strSql1 = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' The report always covers the whole table in code order, whatever record is on
            ' screen.
            strSql1 = "Select * From Brandcode Order By Brandcode"
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql1, myModule.myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql1, myModule.myConn)
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql1, myModule.myConn)
            End Select

            myDs = New DataSet
            myModule.myAdapter.Fill(myDs, "Brandcode")
            ' An empty table blocks only the preview. The designer still opens with no rows, so
            ' the layout can be edited.
            If mChkprintdata = "P" Then
                If myDs.Tables("Brandcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myModule.myConn.Close()
                    Exit Sub
                End If
            End If
            rpt.ScriptLanguage = StiReportLanguageType.VB
            rpt.Load(myreportpath)
            ' The template is compiled before the Companyname and Printname variables are set, so
            ' they are set on the compiled report.
            rpt.Compile()
            rpt.Item("Companyname") = myModule.myCompanyName
            rpt.Item("Printname") = myModule.myUserName
            ' The dataset is registered with its table named Brandcode, the name used in the Fill
            ' call above.
            rpt.RegData(myDs)
            If mChkprintdata = "P" Then
                rpt.Show()
            Else
                rpt.Design()
            End If
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myModule.myConn.Close()
        End Try
    End Sub
    Private Sub BtnSeekBrandcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBrandcode.Click
        Call SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim myDs As DataSet
        Dim strSql1 As String
        strSql1 = ""
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            strSql1 = "Select * From Brandcode Where Brandcode Like @SeekCode or Branddes Like @SeekDes"
            strSql1 = strSql1 & " Order by Brandcode "

            Select Case myModule.myDatabasetype
                Case 0
                    myModule.myAdapter = New OleDb.OleDbDataAdapter
                    myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql1, myModule.myConn)
                Case 1
                    myModule.myAdapter = New SqlClient.SqlDataAdapter
                    myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql1, myModule.myConn)
                Case 2
                    myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql1, myModule.myConn)
            End Select
            ' The same search text goes into both parameters, wrapped in % on both sides. AB
            ' becomes %AB%, which matches a code such as XAB1 or any description containing AB. An
            ' empty box gives %%, which matches every row whose code or description is not null.
            myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@SeekCode", "%" & TxtSeekBrandcode.Text & "%")
            myModule.myAdapter.SelectCommand.Parameters.AddWithValue("@SeekDes", "%" & TxtSeekBrandcode.Text & "%")

            myDs = New DataSet
            myModule.myAdapter.Fill(myDs, "Brandcode")
            ' The results replace the grid's data source. Later grid updates from add, edit and
            ' delete then work on this result set.
            GridControlSeekBrandcode.DataSource = myDs.Tables("Brandcode")
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekBrandcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekBrandcode.Click
        If GridViewSeekBrandcode.RowCount > 0 Then
            ' Clicking a grid row loads the code from the focused row into the form. The RowCount
            ' guard skips the click when the grid is empty.
            Call ShowBrandcode(GridViewSeekBrandcode.GetFocusedRowCellValue("Brandcode"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the search text is cleared. The grid keeps showing the last results until the next
        ' search.
        TxtSeekBrandcode.Text = ""
    End Sub
End Class
