' Maintains the Classcode table, where each row is a code plus its Classdes description, through a
' form that adds, edits, deletes, looks up and prints rows on OleDb, SQL Server or MySQL, picked
' by myDatabasetype (0, 1 or 2). On load it applies captions from a language file, reads the
' user's Permission row, then shows an empty form in add mode. The form title carries the mode:
' ClearText sets Add, ShowClasscode sets Edit after finding a row, and SaveData reads it back with
' ChkMode to choose insert or update. The shared variables myConn, myCmd, mySqldr, myTr and
' myAdapter are rebuilt for the provider and closed again by each method that uses them. In FHD
' layout a search grid lists matching rows and is kept in step with each insert, update and
' delete.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Public Class Frm_classcode

    ''' <summary>
    ''' Permission flags, each "Y" or "N". They stay "Y" unless CheckPermission finds a Permission
    ''' row for this user and form, so with no row every action is allowed. Any value other than "N"
    ''' counts as allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' Base window title, captured after translation. SetMode builds each mode-specific title from
    ''' this value rather than from the current title.
    ''' </summary>
    Private mFormtext As String = ""

    ''' <summary>
    ''' Default Thai message texts. SetLanguage replaces any of them whose MSG line appears in the
    ''' language file. The exception message is appended to mErrorMsg, which works as a prefix.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "

    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Order matters here. Captions are applied before Me.Text is saved as mFormtext, so the
    ''' translated title becomes the base. The language file is also read before CheckPermission, so
    ''' that method's error prefix is already translated.
    ''' </summary>
    Private Sub Frm_classcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text

        CheckPermission()
        If mCanopen = "N" Then
            ' Close is posted with BeginInvoke rather than called during Load, so the form closes
            ' once loading finishes. Exit Sub skips layout and clearing for a form that will not
            ' be shown.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If

        Formsizemode()

        ClearText()
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

#Region "Set Language"
    ''' <summary>
    ''' Sizes the form for the layout in myFormSize. "ORG" uses 1020x615 and hides the search tab.
    ''' "FHD" uses 1755x880, shows the tab, applies the FHD captions and binds an empty result to
    ''' the search grid. Any other value leaves the designed size and tab visibility.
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
    ''' Reads "&lt;StartupPath&gt;\Language\&lt;form name&gt;.ns" line by line. Each line is
    ''' comma-separated with a type code first, and that code picks the helper that applies the rest
    ''' of the line. If the file is missing, the designer texts and Thai defaults stay in place.
    ''' </summary>
    Private Sub SetLanguage()
        Dim fileReader As String
        Dim DType As String
        Dim rField() As String

        fileReader = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(fileReader) Then
            Exit Sub
        End If
        Using objReader As StreamReader = File.OpenText(fileReader)
            Dim sLine As String = objReader.ReadLine()
            Do While sLine IsNot Nothing
                rField = Split(sLine, ",")
                DType = Trim(rField(0))
                If DType = "LAB" Or DType = "BTN" Or DType = "CHB" Or DType = "TOT" Or DType = "GRB" Or DType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, rField)
                End If
                If DType = "RBT" Then
                    ShowLangRadio(Me, TabControl, rField)
                End If
                If DType = "CMB" Then
                    ShowLangCombo(Me, TabControl, rField)
                End If
                If DType = "FRM" Then
                    ShowLangForm(Me, rField)
                End If
                If DType = "TST" Or DType = "TSP" Then
                    ShowLangToolStrip(Me, rField)
                End If
                ' MSG lines carry a message key in the second field. For example, a line starting
                ' "MSG,DUP," replaces mDupMsg with what ShowLangMSG builds from that line. Keys
                ' other than the seven listed are ignored.
                If DType = "MSG" Then
                    If rField(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(rField(1), rField)
                    End If
                    If rField(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(rField(1), rField)
                    End If
                End If
                sLine = objReader.ReadLine()
                ' Reading stops at the first blank or whitespace-only line as well as at end of
                ' file, because Trim of Nothing yields an empty string. Lines after a blank one
                ' are therefore never applied.
                If Trim(sLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same scheme as SetLanguage, but it reads "&lt;form name&gt;FHD.ns", targets TabControlFHD,
    ''' and also accepts GRD lines for the search grid's column captions. It ignores MSG lines, so
    ''' messages come only from the plain file.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim fileReader As String
        Dim mLang As Integer = 0
        Dim mDelimiters As String = ""
        Dim DType As String
        Dim rField() As String

        fileReader = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(fileReader) Then
            Exit Sub
        End If
        Using objReader As StreamReader = File.OpenText(fileReader)
            Dim sLine As String = objReader.ReadLine()
            Do While sLine IsNot Nothing
                rField = Split(sLine, ",")
                DType = Trim(rField(0))
                If DType = "LAB" Or DType = "BTN" Or DType = "CHB" Or DType = "TOT" Or DType = "GRB" Or DType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, rField)
                End If
                If DType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, rField)
                End If
                If DType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, rField)
                End If
                If DType = "FRM" Then
                    ShowLangForm(Me, rField)
                End If
                If DType = "TST" Or DType = "TSP" Then
                    ShowLangToolStrip(Me, rField)
                End If
                If DType = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekClasscode, rField)
                End If
                sLine = objReader.ReadLine()
                If Trim(sLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Creates the provider-specific connection and command, then looks up the Permission row for
    ''' myUserCode and this form's Name. Values are upper-cased, so "n" also denies. Denied actions
    ''' get their toolbar buttons disabled, and each action method checks its flag again, so
    ''' function keys respect the same permissions.
    ''' </summary>
    Private Sub CheckPermission()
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
        Dim myQuery As String = ""
        Dim mFormname As String = Me.Name
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myQuery = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            myQuery = myQuery & "And Formname=" & SqlParam("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Parameters.Clear()
                ' The & "" turns a Nothing user code into an empty string, so the parameter always
                ' has a value. Parameters are added in placeholder order, as OleDb requires.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mFormname)
                'ใช้ LateBiding
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save serves both insert and update, so it is disabled only when both add and
                ' edit are denied.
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
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "Frm_classcode_KeyDown"
    ''' <summary>
    ''' Keyboard map: Enter and Down move to the next control and Up to the previous one ("+" is
    ''' Shift in SendKeys). F2 saves, F3 deletes, F4 clears, F5 prints, F6 opens the designer and F9
    ''' closes. F12 toggles the title's mode through SwitchMode.
    ''' </summary>
    Private Sub Frm_classcode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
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
            Me.Text = SwitchMode(Me.Text)
        End If

        ' The comparison binds before And, so this tests Ctrl held together with L. The language
        ' editor is not offered when myVersion is "SS", and the form name is handed to it in
        ' myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                If myFormSize = "ORG" Then
                    f.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    f.StartPosition = FormStartPosition.CenterScreen
                End If
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Enter character after KeyDown has turned Enter into Tab, so the focused control
    ''' does not also receive it.
    ''' </summary>
    Private Sub Frm_classcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "ToolStrip99"
    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets to add mode: the title is built from mFormtext with "Add", both fields are blanked,
    ''' and focus goes to the code box ready for a new entry.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtClasscode.Text = ""
        TxtClassdes.Text = ""
        TxtClasscode.Focus()
    End Sub

    ''' <summary>
    ''' Binds the search grid to the Classcode table's shape before any search. This gives the grid
    ''' its Classcode and Classdes columns, which AdditemFHD, EdititemFHD and DeleteitemFHD look up
    ''' by name.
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
        Dim myQuery As String = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Filters on a fixed literal code so that, unless a row holds exactly that code, no
            ' rows come back and only the columns are obtained.
            myQuery = "Select * from Classcode Where Classcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Classcode")

            GridControlSeekClasscode.DataSource = myDs.Tables("Classcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Dispatches on the mode held in the title: a ChkMode result of "A" means insert, anything
    ''' else means update. Each branch checks its own permission again.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()
            Case Else
                EditData()
        End Select
    End Sub
    ''' <summary>
    ''' Insert path. It requires a non-blank code (spaces alone count as blank) and asks for
    ''' confirmation. Then, inside one ReadCommitted transaction, it checks for an existing row with
    ''' that code and inserts only if none exists. A duplicate shows mDupMsg and leaves the form as
    ''' it is.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtClasscode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim Q As DialogResult = MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Q = Windows.Forms.DialogResult.No Then Exit Sub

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

        Dim myQuery As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myQuery = "Select * From  Classcode Where Classcode=" & SqlParam("Classcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
                'ใช้ LateBiding
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows tells whether the lookup matched. Here a
            ' match means the code is already taken.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the same connection and command run the INSERT.
            mySqldr.Close()

            myQuery = "Insert Into Classcode (Classcode,Classdes) "
            myQuery = myQuery & "Values (" & SqlParam("Classcode") & ","
            myQuery = myQuery & SqlParam("Classdes") & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
                .Parameters.AddWithValue("@Classdes", TxtClassdes.Text)
                .ExecuteNonQuery()
            End With
            ' The grid row is added before Commit. AdditemFHD does nothing in ORG layout.
            AdditemFHD()
            myTr.Commit()
            myConn.Close()

            ' myClearText decides whether the form clears after a successful save; otherwise the
            ' entered values stay on screen.
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback sits in its own Try, so an error during rollback does not replace the
            ' message already shown. The outer Finally then closes the connection.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Update path, with the same shape as AddData. The row must already exist, otherwise
    ''' mNotFoundMsg is shown. Only Classdes is changed; the code is the key and is not updated.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtClasscode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim Q As DialogResult = MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Q = Windows.Forms.DialogResult.No Then Exit Sub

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

        Dim myQuery As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myQuery = "Select * From  Classcode Where Classcode=" & SqlParam("Classcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
                'ใช้ LateBiding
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

            myQuery = "Update Classcode Set "
            myQuery = myQuery & "Classdes=" & SqlParam("Classdes") & " "
            myQuery = myQuery & "Where Classcode=" & SqlParam("Classcode") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Classdes is added before Classcode because that is the order of the placeholders
                ' in the UPDATE, and OleDb binds by position.
                .Parameters.AddWithValue("@Classdes", TxtClassdes.Text)
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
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
            ' Finally runs on every path that entered the Try, including not-found and errors.
            ' After any edit attempt the title is therefore back in add mode, while the fields
            ' keep their values unless myClearText is "Y".
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' In FHD layout, appends the just-saved code and description to the search grid. The second
    ''' AddNewRow moves focus off the filled row onto a fresh blank row, which DeleteRow then
    ''' removes, leaving only the filled row.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekClasscode.AddNewRow()
        GridViewSeekClasscode.SetFocusedRowCellValue(GridViewSeekClasscode.Columns("Classcode"), TxtClasscode.Text)
        GridViewSeekClasscode.SetFocusedRowCellValue(GridViewSeekClasscode.Columns("Classdes"), TxtClassdes.Text)
        GridViewSeekClasscode.AddNewRow()
        GridViewSeekClasscode.DeleteRow(GridViewSeekClasscode.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Updates the description on every grid row whose code matches. If the grid is empty, the
    ''' edited record is added the same way AdditemFHD does it. A non-empty grid without a matching
    ''' row is left unchanged.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        For i As Integer = 0 To GridViewSeekClasscode.RowCount - 1
            If GridViewSeekClasscode.GetRowCellValue(i, GridViewSeekClasscode.Columns("Classcode")) = TxtClasscode.Text Then
                GridViewSeekClasscode.SetRowCellValue(i, GridViewSeekClasscode.Columns("Classdes"), TxtClassdes.Text)
            End If
        Next
        If GridViewSeekClasscode.RowCount = 0 Then
            GridViewSeekClasscode.AddNewRow()
            GridViewSeekClasscode.SetFocusedRowCellValue(GridViewSeekClasscode.Columns("Classcode"), TxtClasscode.Text)
            GridViewSeekClasscode.SetFocusedRowCellValue(GridViewSeekClasscode.Columns("Classdes"), TxtClassdes.Text)
            GridViewSeekClasscode.AddNewRow()
            GridViewSeekClasscode.DeleteRow(GridViewSeekClasscode.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Removes the first grid row whose code matches and stops there, so the loop never walks over
    ''' indexes shifted by the deletion.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        For i As Integer = 0 To GridViewSeekClasscode.RowCount - 1
            If GridViewSeekClasscode.GetRowCellValue(i, GridViewSeekClasscode.Columns("Classcode")) = TxtClasscode.Text Then
                GridViewSeekClasscode.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(sender As Object, e As EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Delete path. It requires a code, confirmation and an existing row, then deletes the row in a
    ''' transaction and removes it from the grid. It always clears the form afterwards, whatever
    ''' myClearText holds.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtClasscode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim Q As DialogResult = MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Q = Windows.Forms.DialogResult.No Then Exit Sub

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

        Dim myQuery As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myQuery = "Select * From  Classcode Where Classcode=" & SqlParam("Classcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
                'ใช้ LateBiding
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

            myQuery = "Delete From Classcode "
            myQuery = myQuery & "Where Classcode=" & SqlParam("Classcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", TxtClasscode.Text)
                .ExecuteNonQuery()
            End With
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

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

    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region
    ''' <summary>
    ''' Leaving the code box with any text in it tries to load that record. A code that does not
    ''' exist leaves the fields and the current mode unchanged.
    ''' </summary>
    Private Sub TxtClasscode_Leave(sender As Object, e As EventArgs) Handles TxtClasscode.Leave
        If TxtClasscode.Text.Length > 0 Then
            ShowClasscode(TxtClasscode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Opens the lookup form modally, then reads myFormParameterStrA. A non-blank value there is
    ''' treated as the chosen code and loaded.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim f As Frm_seekclasscode = New Frm_seekclasscode
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        f.ShowDialog(Me)
        f.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowClasscode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Reads one row by code without a transaction. When it is found, the title switches to edit
    ''' mode and both boxes are filled from the database, so the code box takes the stored value.
    ''' When it is not found, nothing on the form changes.
    ''' </summary>
    Private Sub ShowClasscode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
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

        Dim myQuery As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myQuery = "Select * From Classcode Where Classcode=" & SqlParam("Classcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Classcode", SeekCode)
                'ใช้ LateBiding
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtClasscode.Text = mySqldr.Item("Classcode")
                TxtClassdes.Text = mySqldr.Item("Classdes")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" previews the report and needs print permission; any other value opens the designer and
    ''' needs design permission. All Classcode rows, ordered by code, are loaded into a DataSet
    ''' table named Classcode.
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

        Dim myReport As StiReport = New StiReport
        Dim myReportname As String = myReportPath & "\Rep_classcode.mrt"

        Dim myQuery As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myQuery = "Select * From Classcode Order By Classcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Classcode")
            ' An empty table blocks the preview only. The designer still opens, so the layout can
            ' be edited without data.
            If mChkprintdata = "P" Then
                If myDs.Tables("Classcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The layout is loaded from Rep_classcode.mrt under myReportPath and compiled. Its
            ' Companyname and Printname values are set after compiling, and then the DataSet is
            ' registered as its data.
            myReport.ScriptLanguage = StiReportLanguageType.VB
            myReport.Load(myReportname)
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName

            myReport.RegData(myDs)
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
#Region "ToolStripSeek"
    Private Sub BtnSeekClasscode_Click(sender As Object, e As EventArgs) Handles BtnSeekClasscode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Lists rows whose code or description contains the search text. For example, "A1" becomes
    ''' "%A1%" and matches "XA10". Empty text gives "%%", which lists every row whose code or
    ''' description is non-null. Both parameters carry the same value and are added in placeholder
    ''' order for OleDb.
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

        Dim myQuery As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myQuery = "Select * From Classcode Where Classcode Like " & SqlParam("Seek1") & " or Classdes Like " & SqlParam("Seek2")
            myQuery = myQuery & " Order by Classcode "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekClasscode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekClasscode.Text & "%")
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Classcode")

            GridControlSeekClasscode.DataSource = myDs.Tables("Classcode")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a grid row loads its code through ShowClasscode, putting the form in edit mode for
    ''' that record.
    ''' </summary>
    Private Sub GridViewSeekClasscode_Click(sender As Object, e As EventArgs) Handles GridViewSeekClasscode.Click
        If GridViewSeekClasscode.RowCount > 0 Then
            ShowClasscode(GridViewSeekClasscode.GetFocusedRowCellValue("Classcode"))
        End If
    End Sub
    ''' <summary>
    ''' Clears only the search text; the grid keeps its last results until the next search.
    ''' </summary>
    Private Sub BtnCleartext_Click(sender As Object, e As EventArgs) Handles BtnCleartext.Click
        TxtSeekClasscode.Text = ""
    End Sub
#End Region
End Class
