' Permissions (Frm_main ToolsBtnPermit): edits table Permission, one
' row per user and form (Usercode, Formname = the form's Name, Canopen, Canadd, Canedit, Candelete,
' Canprint, Candesign: "Y"/"N"), which OpenPermission (Canopen, menu gate) and each form's
' CleckPermission (the mCan* flags) read. The grid lists every form of the program with the
' user's rows over the default "Y", each right a check box (True = "Y"); Save writes the user's
' rows again. As on the code screens (Frm_usercode): F2 save, F4 clear, F9 exit, Ctrl+L language.
Imports System.IO
Public Class Frm_permission
    ''' <summary>
    ''' The mCan* flags start at "Y", so a user with no Permission row for this form keeps every
    ''' right. CleckPermission overwrites only Canopen, Canadd and Canedit.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' These are default messages. SetLanguage replaces each one when the language file has a MSG
    ''' line with code ERR, EDT, WAN or NFD.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนรหัสโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    ''' <summary>
    ''' This array fixes the order of the grid's right columns, the Permission columns read in
    ''' ShowPermission, and the insert's column and parameter lists in SaveData. All three loop over
    ''' it, so a new right needs only an entry here plus the table column.
    ''' </summary>
    Dim mFields() As String = {"Canopen", "Canadd", "Canedit", "Candelete", "Canprint", "Candesign"}

    Private Sub Frm_permission_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        ' mFormtext is taken after SetLanguage, so it holds the title as set from the language
        ' file. SetMode builds every mode title from it rather than from the current Text.
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

    Private Sub SetLanguage()
        Dim myFile As String
        Dim strx As String
        ' The file is Language\<form Name>.ns under the startup folder. Each line is comma
        ' separated, with the control type code in the first field. Without the file, the designer
        ' texts and default messages stay.
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFile) Then Exit Sub
        Using sr As StreamReader = File.OpenText(myFile)
            strx = sr.ReadLine
            Do While (Not strx Is Nothing)
                Dim s() As String = Split(strx, ",")
                Dim control_type As String = Trim(s(0))
                ' Lines are dispatched by their first field, and codes not listed here are
                ' ignored.
                If (control_type = "LAB") Or (control_type = "BTN") Or control_type = "TOT" Or control_type = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, s)
                End If
                If (control_type = "FRM") Then
                    ShowLangForm(Me, s)
                End If
                If (control_type = "TST") Or (control_type = "TSP") Then
                    ShowLangToolStrip(Me, s)
                End If
                If control_type = "GRD" Then
                    ShowLangGrid(Me, GridView, s)
                End If
                If control_type = "MSG" Then
                    If s(1) = "ERR" Then mErrorMsg = ShowLangMSG(s(1), s)
                    If s(1) = "EDT" Then mEditMsg = ShowLangMSG(s(1), s)
                    If s(1) = "WAN" Then mWarningMsg = ShowLangMSG(s(1), s)
                    If s(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(s(1), s)
                End If
                strx = sr.ReadLine
                ' Trim turns the Nothing returned at end of file into an empty string. The same
                ' test therefore ends the loop at the end of the file and at the first blank line,
                ' and lines after a blank line are never applied.
                If Trim(strx).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub CleckPermission()
        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other value leaves myConn and myCmd as
        ' they were.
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
                ' myConn is shared and may still be open from an earlier call.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                .CommandType = CommandType.Text
                ' For OleDb, SqlParam gives "?", which binds by position, so parameters must be
                ' added in the order they appear in the text. The other providers bind by @name.
                .CommandText = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " And Formname=" & SqlParam("Formname")
                .Connection = myConn
                .Parameters.Clear()
                ' Appending "" turns a Nothing user code into an empty string.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", Me.Name)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read, and HasRows tells whether any row matched.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                ' Save stays enabled if the user may add or edit, and is disabled only when both
                ' are "N". Values are upper-cased first, so "n" counts too.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub ClearText()
        TxtUsercode.Text = ""
        TxtUsername.Text = ""
        GridControl.DataSource = Nothing
        ' The title always returns to Edit mode, because Save replaces the user's rows rather than
        ' adding new ones.
        Me.Text = SetMode(mFormtext, "Edit")
        TxtUsercode.Focus()
    End Sub

    ' The Name of every form of the program: the Formname that OpenPermission and CleckPermission ask for.
    Private Function GetFormnames() As List(Of String)
        Dim mList As New List(Of String)
        ' Reflection over the program's own assembly lists new forms in the grid automatically.
        ' Only types derived from Form whose name starts with Frm_ in any case are counted, and
        ' Contains keeps one entry per Name.
        For Each mType As Type In GetType(Frm_permission).Assembly.GetTypes()
            If mType.IsSubclassOf(GetType(Form)) AndAlso mType.Name.StartsWith("Frm_", StringComparison.OrdinalIgnoreCase) Then
                If Not mList.Contains(mType.Name) Then mList.Add(mType.Name)
            End If
        Next
        mList.Sort(StringComparer.OrdinalIgnoreCase)
        Return mList
    End Function

    Private Sub ShowPermission(ByVal SeekCode As String)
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
        ' A fresh table is built on each call, with Formname plus one Boolean column per mFields
        ' entry, which the grid shows as check boxes.
        Dim mTable As New DataTable("Permission")
        mTable.Columns.Add("Formname", GetType(String))
        For Each mField As String In mFields
            mTable.Columns.Add(mField, GetType(Boolean))
        Next
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                .CommandType = CommandType.Text
                ' The code is checked against Usercode first. An unknown code shows the not-found
                ' message, clears the screen and queries nothing more.
                .CommandText = "Select * From Usercode Where Usercode=" & SqlParam("Usercode")
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                mySqldr.Close()
                myConn.Close()
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ClearText()
                Exit Sub
            End If
            ' The text box gets the code as stored, replacing what was typed.
            TxtUsercode.Text = mySqldr.Item("Usercode") & ""
            TxtUsername.Text = mySqldr.Item("Username") & ""
            mySqldr.Close()

            ' Every form starts with all rights True, matching the "Y" default used when a row is
            ' missing.
            For Each mName As String In GetFormnames()
                Dim mRow As DataRow = mTable.NewRow
                mRow("Formname") = mName
                For Each mField As String In mFields
                    mRow(mField) = True
                Next
                mTable.Rows.Add(mRow)
            Next

            With myCmd
                ' This reuses the same command and its Usercode parameter, changing only the text.
                ' For OleDb the single "?" still binds to it.
                .CommandText = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " Order By Formname"
                mySqldr = .ExecuteReader
            End With
            Do While mySqldr.Read()
                ' Quotes are doubled so a Formname containing ' does not break the Select filter.
                ' Stored rows for forms not found by GetFormnames are appended, so Save writes
                ' them back instead of losing them.
                Dim mFound() As DataRow = mTable.Select("Formname='" & Replace(mySqldr.Item("Formname") & "", "'", "''") & "'")
                Dim mRow As DataRow
                If mFound.Length > 0 Then
                    mRow = mFound(0)
                Else
                    mRow = mTable.NewRow
                    mRow("Formname") = mySqldr.Item("Formname") & ""
                    mTable.Rows.Add(mRow)
                End If
                For Each mField As String In mFields
                    ' Anything except "N" after trimming and upper-casing counts as granted,
                    ' including empty or null. For example, " n " gives False and "" gives True.
                    mRow(mField) = (UCase(Trim(mySqldr.Item(mField) & "")) <> "N")
                Next
            Loop
            mySqldr.Close()
            myConn.Close()

            ' AcceptChanges marks the loaded rows unchanged. SaveData reads the cell values
            ' directly and does not use row state.
            mTable.AcceptChanges()
            GridControl.DataSource = mTable
            Me.Text = SetMode(mFormtext, "Edit")

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Only Canedit gates saving here, and a refusal returns with no message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' A RowCount of 0 means no user has been loaded yet.
        If Trim(TxtUsercode.Text).Length = 0 Or GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' These calls push a check box still being edited into its row. Without them the last
        ' click could be missing from the saved values.
        GridView.CloseEditor()
        GridView.UpdateCurrentRow()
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
            ' The delete, every insert and the log entry share one transaction, so any failure
            ' leaves the user's previous rows in place.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            With myCmd
                .CommandType = CommandType.Text
                .Connection = myConn
                .Transaction = myTr
                .CommandText = "Delete From Permission Where Usercode=" & SqlParam("Usercode")
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                .ExecuteNonQuery()
            End With
            ' With the six fields, the SqlClient text becomes "Insert Into Permission
            ' (Usercode,Formname,Canopen,...,Candesign) Values
            ' (@Usercode,@Formname,@Canopen,...,@Candesign)". For OleDb it has eight "?" in the
            ' same order as the parameters added below.
            Dim mSql As String = "Insert Into Permission (Usercode,Formname," & Join(mFields, ",") & ") Values (" & SqlParam("Usercode") & "," & SqlParam("Formname")
            For Each mField As String In mFields
                mSql = mSql & "," & SqlParam(mField)
            Next
            mSql = mSql & ")"
            ' Rows are addressed by row handle from 0 to RowCount-1, with one insert per grid row.
            For w As Integer = 0 To GridView.RowCount - 1
                With myCmd
                    .CommandText = mSql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                    .Parameters.AddWithValue("@Formname", GridView.GetRowCellValue(w, "Formname") & "")
                    For Each mField As String In mFields
                        ' Only an explicit False writes "N". True, Nothing or DBNull write "Y",
                        ' which matches the read rule in ShowPermission.
                        If Object.Equals(GridView.GetRowCellValue(w, mField), False) Then
                            .Parameters.AddWithValue("@" & mField, "N")
                        Else
                            .Parameters.AddWithValue("@" & mField, "Y")
                        End If
                    Next
                    .ExecuteNonQuery()
                End With
            Next
            ' The log entry with action "E" joins the same transaction, so it is rolled back
            ' together with the rows.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtUsercode.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtUsercode.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtUsercode.Text, "E", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' The rollback can fail if the error came before BeginTransaction or the
                ' connection broke. Its failure is ignored so that only the first error is shown.
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtUsercode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUsercode.Leave
        ' Each time the box is left with text, the user is reloaded and any unsaved grid changes
        ' are discarded.
        If Trim(TxtUsercode.Text).Length > 0 Then ShowPermission(TxtUsercode.Text)
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim frm As New Frm_seekusercode
        ' "ORG" places the dialog at the stored screen point and "FHD" centres it.
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        ' The search dialog returns the chosen code through the shared myFormParameterStrA, and an
        ' empty value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then ShowPermission(myFormParameterStrA)
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is off while the grid has focus, so Enter and the function keys reach the
        ' grid instead of this form's KeyDown, which would turn Enter into Tab.
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    Private Sub Frm_permission_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language dialog is not opened when myVersion is "SS". This form's Name is handed
            ' to it through myFormParameterStrA.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                If myFormSize = "ORG" Then F.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then F.StartPosition = FormStartPosition.CenterScreen
                F.ShowDialog()
                F.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_permission_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' The Enter character is marked handled here, because KeyDown has already turned the
            ' key into a Tab.
            e.Handled = True
        End If
    End Sub

End Class
