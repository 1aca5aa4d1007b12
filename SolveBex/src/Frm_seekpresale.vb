' Lets the user look up presale header records and hand one document number back through the
' shared value myFormParameterStrA. On load it builds and applies the language file, resets the
' search fields and, when mySeekauto is "Y", searches at once. SeekData builds a query on the
' Presalehead table from whichever radio button is checked, limited to the current branch number.
' It opens the shared connection for the configured database type and binds the result to the
' grid. The radio handlers switch between the two date pickers and the single text box, and a
' double-click on a row stores its Docno before the form closes.
Imports MySql.Data.MySqlClient
Public Class Frm_seekpresale
    ''' <summary>
    ''' Prefix for the error messages shown by SeekData; SetLanguage may replace it with the text of
    ''' an MSG,ERR entry from the language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekpresale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' สร้างภาษา
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        'จัดการภาษา
        SetLanguage()
        ' จัดการปุ่ม
        ClearText()
        ' Cleared on every load, so closing the form without double-clicking a row leaves the
        ' shared return value empty.
        myFormParameterStrA = ""
        'กำหนดว่าให้ค้นหาให้อัตโนมัติหรือไม่
        If mySeekauto = "Y" Then SeekData()
    End Sub
   
    ''' <summary>
    ''' Reads the form's .ns file line by line. Each line is comma-separated with a control kind
    ''' code in the first field, and that code decides which helper applies the rest of the fields.
    ''' When the file is missing, the designer text stays as it is.
    ''' </summary>
    Sub SetLanguage()
        Dim mFile = Application.StartupPath & "\Language" & "\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFile) Then Exit Sub
        Dim mReader As System.IO.StreamReader
        mReader = System.IO.File.OpenText(mFile)
        Try
            Dim strInputLine As String
            Dim strSplit() As String
            Dim strKeyControl As String
            strInputLine = mReader.ReadLine()
            Do Until strInputLine Is Nothing
                strSplit = Split(strInputLine, ",")
                strKeyControl = Trim(strSplit(0))
                If strKeyControl = "LAB" Or strKeyControl = "BTN" Or strKeyControl = "CHB" Or strKeyControl = "TOT" Or strKeyControl = "GRB" Or strKeyControl = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strSplit)
                End If
                If strKeyControl = "RBT" Then ShowLangRadio(Me, TabControl, strSplit)
                If strKeyControl = "CMB" Then ShowLangCombo(Me, TabControl, strSplit)
                If strKeyControl = "FRM" Then ShowLangForm(Me, strSplit)
                If strKeyControl = "TST" Or strKeyControl = "TSP" Then ShowLangToolStrip(Me, strSplit)
                If strKeyControl = "GRD" Then ShowLangGrid(Me, GridView, strSplit)
                If strKeyControl = "MSG" Then
                    ' MSG lines need a second field; only the ERR kind is used here, and it
                    ' replaces the error prefix.
                    If strSplit(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(strSplit(1), strSplit)
                    End If
                End If
                strInputLine = mReader.ReadLine()
                ' Trim turns the Nothing returned at end of file into an empty string, so this
                ' also ends the loop there. It also stops at the first blank line, so entries
                ' after a blank line are never applied.
                If Trim(strInputLine).Length = 0 Then Exit Do
            Loop
            mReader.Close()
        Finally
            If Not mReader Is Nothing Then mReader.Dispose()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the form back into its default date-range search on Days: text box hidden, both date
    ''' pickers shown and set to today, first option chosen and focus on the start date.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
        RadioButton1.Checked = True
        TxtBegin.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        'สร้าง connection
        Select Case myDatabasetype
            ' myDatabasetype picks the provider: 0 is OleDb, 1 is the SQL Server client and 2 is
            ' MySQL. The same value chooses the matching adapter and command below.
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSeekMark As String = "@Seek"
        ' OleDb commands take positional ? markers instead of named ones, so the parameter name
        ' used when the value is added is not what matches it there.
        If myDatabasetype = 0 Then mSeekMark = "?"
        'สร้างประโยคคำสั่ง Select
        Dim strSelect As String = ""
        If RadioButton1.Checked Then
            strSelect = "Select * From Presalehead Where Days Between " & SeekDate(TxtBegin.DateTime) & " And " & SeekDate(TxtEnd.DateTime) & " "
        End If
        If RadioButton2.Checked Then
            strSelect = "Select * From Presalehead Where Arname Like " & mSeekMark & " "
        End If
        If RadioButton3.Checked Then
            strSelect = "Select * From Presalehead Where Arcode Like " & mSeekMark & " "
        End If
        If RadioButton4.Checked Then
            strSelect = "Select * From Presalehead Where Docno Like " & mSeekMark & " "
        End If
        If RadioButton5.Checked Then
            strSelect = "Select * From Presalehead Where Sendday Between " & SeekDate(TxtBegin.DateTime) & " And " & SeekDate(TxtEnd.DateTime) & " "
        End If
        ' The branch filter is appended to whichever Where clause was built, and rows are ordered
        ' by date, then by document number. For example, option 4 with "AB" typed binds the marker
        ' to %AB%, so any document number in this branch that contains AB matches.
        strSelect = strSelect & " And BranchNo='" & myBranchNo & "' Order By Days,Docno"

        Try
            With myConn
                ' myConn is shared, so a connection that is still open is closed before its
                ' connection string is set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSelect, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSelect, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSelect, myConn)
            End Select
            ' Only the three text options use the marker; the date options put their values
            ' straight into the statement text.
            If RadioButton2.Checked Or RadioButton3.Checked Or RadioButton4.Checked Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            End If
            Dim myData = New DataSet
            myAdapter.Fill(myData, "Presalehead")
            GridControl.DataSource = myData.Tables("Presalehead")
            myConn.Close()
        Catch ex As Exception
            ' Any failure while opening, building or filling shows the prefix plus the exception
            ' text, and the shared connection is closed in this path too.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The focused row's Docno becomes the return value. With an empty grid the form still
        ' closes, but the value stays as it was.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back. F4
    ''' clears, F7 searches, F9 closes, and Ctrl+L opens the language editor unless myVersion is SS.
    ''' </summary>
    Private Sub Frm_seekpresale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            ' This reuses the shared return value to hand the form name to Frm_language. It is
            ' cleared again once the dialog closes.
            myFormParameterStrA = Me.Name
            Dim myLanguagedialog = New Frm_language
            ' ORG places the dialog at the stored screen point and FHD centres it; any other
            ' setting leaves the dialog's own start position.
            If myFormSize = "ORG" Then myLanguagedialog.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myLanguagedialog.StartPosition = FormStartPosition.CenterScreen
            myLanguagedialog.ShowDialog()
            myLanguagedialog.Dispose()
            myFormParameterStrA = ""
        End If
    End Sub

    Private Sub Frm_seekpresale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the carriage return as handled after KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Options 1 and 5 search date ranges on Days and Sendday; options 2 to 4 search text on
    ''' Arname, Arcode and Docno. Each handler shows the matching inputs and resets both the text
    ''' and the dates, so a value from the previous option never carries over.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

End Class
