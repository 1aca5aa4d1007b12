' Lets the user look up records of one table, mTable, by date range, name, code or document
' number, limited to the current branch, and hands back the chosen document number. Load applies
' the translation file, resets the inputs to the date mode and may search at once. SeekData builds
' the query from whichever radio button is checked and binds the result to GridControl.
' Double-clicking a row stores its Docno in the shared myFormParameterStrA and closes the form;
' Load empties that value first, so it stays blank unless a row is chosen. Keyboard shortcuts
' drive the same clear, search and close steps.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class Frm_seekardeposit
    ''' <summary>
    ''' Prefix shown before any database error text; a MSG line tagged ERR in the language file
    ''' replaces it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ' The table searched, its date column and its name and code columns; the pickers that inherit
    ' this form (Frm_seekaradd, Frm_seeksale, Frm_seektransfer, ...) set them to their own table's.
    Protected mTable As String = "Ardeposithead"
    ''' <summary>
    ''' Also the first sort key of every result, ahead of Docno.
    ''' </summary>
    Protected mDaysColumn As String = "Days"
    Protected mNameColumn As String = "Arname"
    Protected mCodeColumn As String = "Arcode"

    Private Sub Frm_seekardeposit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Emptied here so it stays empty unless a row is double-clicked before the form closes.
        myFormParameterStrA = ""
        ' With auto-seek on, the default date mode set by ClearText, with both dates set to now,
        ' is searched straight away.
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Public Sub SetLanguage()
        Dim FileNameLng As String
        ' There is one translation file per form, named after the form, in the Language folder
        ' beside the executable; without it the designer texts stay.
        FileNameLng = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(FileNameLng) Then
            Exit Sub
        End If
        Using ReadLng As System.IO.StreamReader = System.IO.File.OpenText(FileNameLng)
            Dim LineOfText As String = ReadLng.ReadLine()
            Do While Not LineOfText Is Nothing
                ' Each line is comma-separated, and the first field is a tag that picks the helper
                ' for the rest: a line starting BTN goes to ShowLangText and one starting GRD goes
                ' to ShowLangGrid.
                Dim words As String() = Split(LineOfText, ",")
                Dim TextTran As String = Trim(words(0))
                If TextTran = "LAB" Or TextTran = "BTN" Or TextTran = "CHB" Or TextTran = "TOT" Or TextTran = "GRB" Or TextTran = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If TextTran = "RBT" Then
                    ShowLangRadio(Me, TabControl, words)
                End If
                If TextTran = "CMB" Then
                    ShowLangCombo(Me, TabControl, words)
                End If
                If TextTran = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If TextTran = "TST" Or TextTran = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                If TextTran = "GRD" Then
                    ShowLangGrid(Me, GridView, words)
                End If
                If TextTran = "MSG" Then
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If
                End If
                LineOfText = ReadLng.ReadLine()
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string; lines after a blank one are never applied.
                If Trim(LineOfText).Length = 0 Then
                    Exit Do
                End If
            Loop
            ReadLng.Close()
        End Using
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        ' myDatabasetype picks the provider (0 OleDb, 1 SQL Server, 2 MySQL), and the same code
        ' drives all three through myConn and myAdapter.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim ds As DataSet
        Dim stractivity As String = ""
        Dim ParamSeek As String = "@Seek"
        Dim ParamBranch As String = "@BranchNo"
        Dim UseSeek As Boolean = False
        ' OleDb takes positional ? placeholders, so its values are matched by the order they are
        ' added below, not by name.
        If myDatabasetype = 0 Then
            ParamSeek = "?"
            ParamBranch = "?"
        End If
        If RadioButton1.Checked = True Then
            ' The dates are formatted by SeekDate and placed in the query text itself; only the
            ' search text and the branch go in as parameters.
            stractivity = "Select * From " & mTable & " Where " & mDaysColumn & " Between " & SeekDate(TxtBegin.DateTime) & " And " & SeekDate(TxtEnd.DateTime) & " "
        End If
        If RadioButton2.Checked = True Then
            stractivity = "Select * From " & mTable & " Where " & mNameColumn & " Like " & ParamSeek & " "
            UseSeek = True
        End If
        If RadioButton3.Checked = True Then
            stractivity = "Select * From " & mTable & " Where " & mCodeColumn & " Like " & ParamSeek & " "
            UseSeek = True
        End If
        If RadioButton4.Checked = True Then
            stractivity = "Select * From " & mTable & " Where Docno Like " & ParamSeek & " "
            UseSeek = True
        End If
        ' Every mode ends with the branch filter, so only rows for myBranchNo come back, sorted by
        ' date and then document number.
        stractivity = stractivity & " And BranchNo=" & ParamBranch & " Order By " & mDaysColumn & ",Docno"
        Try
            With myConn
                ' myConn is shared, so a connection left open elsewhere is closed before its
                ' connection string is reset.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(stractivity, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(stractivity, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(stractivity, myConn)
            End Select
            If UseSeek Then
                ' Added before the branch value so that it matches its position in the text for
                ' OleDb. Wrapping the text in % makes a contains match: typing AB gives %AB%,
                ' which matches X-AB-1; an empty box gives %% and returns every row of the branch
                ' whose column is not null.
                myAdapter.SelectCommand.Parameters.AddWithValue(ParamSeek, "%" & TxtSeek.Text & "%")
            End If
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamBranch, myBranchNo)
            ds = New DataSet
            ' The table is named after mTable so it can be fetched back by that name for the grid.
            myAdapter.Fill(ds, mTable)
            GridControl.DataSource = ds.Tables(mTable)
            myConn.Close()
        Catch ex As Exception
            ' Any failure, from opening the connection to filling the table, is shown with the
            ' mErrorMsg prefix, and the grid keeps its previous data.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Returns to the date-range mode with focus on the start date. Setting
        ' RadioButton1.Checked in code does not raise its Click handler, so the same visibility
        ' changes are repeated here.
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

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(sender As System.Object, e As System.EventArgs) Handles GridView.DoubleClick
        ' With no rows the form still closes, and myFormParameterStrA keeps the empty value set on
        ' load.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekardeposit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control and Up to the previous one, by sending Tab
        ' or Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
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
        ' Ctrl+L opens the language editor for this form unless myVersion is SS; the form name is
        ' passed through myFormParameterStrA and cleared again afterwards.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                Dim LanguageFrm As Frm_language
                myFormParameterStrA = Me.Name
                LanguageFrm = New Frm_language
                If myFormSize = "ORG" Then
                    LanguageFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    LanguageFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                LanguageFrm.ShowDialog()
                LanguageFrm.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekardeposit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character, which KeyDown has already turned into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub RadioButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton1.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    ''' <summary>
    ''' The name, code and document modes share one text box; switching clears it, hides the date
    ''' pickers and resets their values to now.
    ''' </summary>
    Private Sub RadioButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton2.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton3_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton3.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub

    Private Sub RadioButton4_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton4.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Date.Now
        TxtEnd.DateTime = Date.Now
    End Sub
End Class
