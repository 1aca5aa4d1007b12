''' <summary>
''' Lets the user look up set documents, show their lines and pick one, whose document number goes
''' back to the caller in the shared myFormParameterStrA. Six radio buttons choose the search mode:
''' date range, set code, group code, document number, description or project code. The
''' CheckedChanged handlers show only the inputs that mode uses. SeekData builds a provider-specific
''' query filtered by branch and fills the main grid. A single click on a row runs SeekDetail to
''' list that document's Setdetail lines in the second grid, and a double click returns the Docno
''' and closes. Connections, commands, adapters and the reader are shared globals that each query
''' method creates fresh.
''' </summary>
Public Class Frm_seekset

    ''' <summary>
    ''' Prefix shown before the exception text in every error box on this form; SetLanguage replaces
    ''' it when the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControlLocation)
        SetLanguage()
        ClearText()
        ' Cleared so the caller reads an empty string unless a row is later double-clicked.
        myFormParameterStrA = ""
        ' ClearText has just selected date mode with today as both ends, so an automatic search
        ' lists today's documents for the branch.
        If mySeekauto = "Y" Then Call SeekData()
    End Sub

    ''' <summary>
    ''' Reads the form's .ns file line by line, splitting each on commas and passing the fields to
    ''' the helper for the control type in the first field. Unknown types are ignored, and a missing
    ''' file leaves the designer text.
    ''' </summary>
    Sub SetLanguage()
        Dim mPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If IO.File.Exists(mPath) = False Then Exit Sub

        Using MyReader As System.IO.StreamReader = IO.File.OpenText(mPath)
            Dim aLineStr As String = MyReader.ReadLine
            Dim mSplitStr() As String
            Dim pType As String
            Do Until aLineStr Is Nothing
                mSplitStr = Split(aLineStr, ",")
                pType = Trim(mSplitStr(0))
                If pType = "LAB" Or pType = "BTN" Or pType = "CHB" Or pType = "TOT" Or pType = "GRB" Or pType = "TAB" Then ShowLangText(Me, TabControl, ToolTip, mSplitStr)
                If pType = "RBT" Then ShowLangRadio(Me, TabControl, mSplitStr)
                If pType = "CMB" Then ShowLangCombo(Me, TabControl, mSplitStr)
                If pType = "FRM" Then ShowLangForm(Me, mSplitStr)
                If pType = "TST" Or pType = "TSP" Then ShowLangToolStrip(Me, mSplitStr)
                If pType = "GRD" Then ShowLangGrid(Me, GridView, mSplitStr)
                If pType = "GRDL" Then ShowLangGrid(Me, GridVieLocation, mSplitStr)
                If pType = "MSG" Then If mSplitStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mSplitStr(1), mSplitStr)
                aLineStr = MyReader.ReadLine
                ' Reading stops at the first blank line as well as at end of file; Trim of Nothing
                ' gives an empty string, so the end of file also exits here.
                If Trim(aLineStr).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub

    Private Function SqlParam(ByVal pName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & pName
    End Function

    ''' <summary>
    ''' Builds one query for the checked mode, always restricted to the current branch and ordered
    ''' by Days then Docno, and binds the result to the main grid. Errors are shown in a message box
    ''' and leave the grid as it was.
    ''' </summary>
    Private Sub SeekData()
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

        Dim mySql As String = ""
        ' Stays Nothing in date mode, which tells the parameter step below to bind only BranchNo.
        Dim mySeekValue As String = Nothing
        If (RadioButton1.Checked = True) Then ' ค้นจากวันที่
            mySql = "" & _
            " Select * From Sethead Where Days Between " & SeekDate(TxtBeginday.DateTime) & " " & _
               " And " & SeekDate(TxtEndday.DateTime) & _
               " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
        End If

        If (RadioButton2.Checked = True) Then ' ค้นหาจากรหัสสินค้า
            mySql = "Select * From Sethead Where Setcode Like " & SqlParam("Seek") & _
                    " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
            ' Wrapping the text in % makes Like match it anywhere in the field; an empty box gives
            ' "%%", which matches every non-null code.
            mySeekValue = "%" & TxtSeek.Text & "%"
        End If

        If (RadioButton3.Checked = True) Then ' ค้นหาจากกลุ่มสินค้า
            mySql = "Select * From Sethead Where Setgroupcode =" & SqlParam("Seek") & _
                    " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
            ' Group mode matches the code exactly, taken from the part of the combo text before "
            ' = ".
            mySeekValue = GetStgroupcode()
        End If

        If (RadioButton4.Checked = True) Then ' ค้นหาจากเลขที่เอกสาร
            mySql = "Select * From Sethead Where Docno Like " & SqlParam("Seek") & _
                   " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
            mySeekValue = "%" & TxtSeek.Text & "%"
        End If

        If (RadioButton5.Checked = True) Then 'ค้นหาจากรายละเอียด
            mySql = "Select * From Sethead Where Setdes Like " & SqlParam("Seek") & _
                   " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
            mySeekValue = "%" & TxtSeek.Text & "%"
        End If

        If (RadioButton6.Checked = True) Then 'ค้นหาจากรหัสโครงการ
            mySql = "Select * From Sethead Where Projectcode Like " & SqlParam("Seek") & _
                   " And BranchNo=" & SqlParam("BranchNo") & " Order By Days,Docno"
            mySeekValue = "%" & TxtSeek.Text & "%"
        End If


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' Seek is added before BranchNo because every query puts the Seek placeholder first,
            ' which keeps positional OleDb binding correct.
            If mySeekValue IsNot Nothing Then myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", mySeekValue)
            ' Concatenating with an empty string turns a Nothing branch number into "".
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
            Dim myDataSet As New DataSet

            myAdapter.Fill(myDataSet, "Sethead")
            GridControl.DataSource = myDataSet.Tables("Sethead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form to date mode with today's date in both pickers and reloads the group combo
    ''' from the database, so each clear also runs a query.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtBeginday.DateTime = DateTime.Now
        TxtEndday.DateTime = DateTime.Now

        Call SetStgroupcode()

        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' Stores the focused row's Docno for the caller before closing; with an empty grid the
        ' value stays as it was, normally the "" set on load.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter and Down send Tab, and Up sends Shift+Tab, to move focus. F4 clears, F7 searches and
    ''' F9 closes. Ctrl+L opens the language editor for this form unless myVersion is "SS", passing
    ''' the form name through myFormParameterStrA and clearing it afterwards.
    ''' </summary>
    Private Sub Frm_seekset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            Call SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim M As New Frm_language
                If myFormSize = "ORG" Then M.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then M.StartPosition = FormStartPosition.CenterScreen
                M.ShowDialog()
                M.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekset_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned that key into a
        ' Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        Call SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills the group combo with one "code = description" entry per Stgroupcode row, ordered by
    ''' code, and selects the first entry when there is one. GetStgroupcode depends on that " = "
    ''' separator.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mySql As String = ""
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

        ' This second block replaces the connection made just above with a new one of the same
        ' provider; myCmd from the first block is kept.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the group code from the combo text by cutting it before the " = " separator. The
    ''' loop runs from the second-to-last character down to the first and overwrites the result at
    ''' each "=", so the leftmost "=" decides. For "A01 = Steel" the "=" is at position 5, giving
    ''' Mid(text, 1, 3) = "A01". Text without "=" returns "".
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        Dim mystr As String = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then
                mystr = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next
        Return mystr
    End Function

    ''' <summary>
    ''' Each mode handler sets the visibility of all the search inputs, so only the controls that
    ''' SeekData reads for that mode are shown. Modes 2, 4, 5 and 6 share the single text box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = False
        LbStgroupcode.Visible = True
        ComboStgroupcode.Visible = True
        BtnRefreshstgroup.Visible = True
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnRefreshstgroup.Visible = False
    End Sub

    Private Sub GridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.Click
        SeekDetail()
    End Sub

    ''' <summary>
    ''' Loads the Setdetail lines of the focused document, ordered by Stcode, into the second grid,
    ''' using the same open, adapter and fill steps as SeekData but with one Docno parameter.
    ''' </summary>
    Private Sub SeekDetail()
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySql As String = ""
        ' Concatenating with an empty string turns a Nothing cell value into "", so the query then
        ' returns no lines instead of failing.
        Dim myDocno As String = "" & GridView.GetFocusedRowCellValue("Docno")
        mySql = "Select * From Setdetail Where Docno =" & SqlParam("Docno") & " "

        mySql = mySql & " Order by Stcode"

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", myDocno)
            Dim myDataSet As New DataSet

            myAdapter.Fill(myDataSet, "Setdetail")
            GridControlLocation.DataSource = myDataSet.Tables("Setdetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
End Class
