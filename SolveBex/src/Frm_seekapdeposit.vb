' A search dialog that lists deposit headers from the Apdeposithead table for the current branch
' and hands the chosen document number back through the shared myFormParameterStrA. The dialog can
' filter by a date range on Days, or by a partial match on Apname, Apcode or Docno, depending on
' the checked radio button. SeekData builds the query and opens the shared connection and adapter
' for the provider that myDatabasetype selects. It then binds the result to the grid.
' Double-clicking a row stores its Docno and closes the form. When the form loads, the value is
' reset to empty, so closing without a pick leaves it empty.
Imports System.IO
Imports System.Windows.Forms.Form
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Public Class Frm_seekapdeposit
    ''' <summary>
    ''' Prefix shown before every exception message in SeekData. SetLanguage may replace it with a
    ''' MSG line whose second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    ''' <summary>
    ''' The language file must be applied before ClearText, so captions are set when the date-range
    ''' mode is shown by default.
    ''' </summary>
    Private Sub Frm_seekapdeposit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Cleared on open so a caller reading it after the dialog closes gets an empty value
        ' unless a row was double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder and dispatches each
    ''' comma-separated line by its first field to the matching ShowLang helper. Without the file,
    ''' the designer captions stay unchanged.
    ''' </summary>
    Public Sub SetLanguage()
        Dim txtstr As String
        Dim words() As String
        Dim moduleCode As String
        Dim moduleFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If IO.File.Exists(moduleFile) = False Then
            Exit Sub
        End If
        Using objReader As New System.IO.StreamReader(moduleFile)
            txtstr = objReader.ReadLine()
            Do Until txtstr Is Nothing
                words = Split(txtstr, ",")
                moduleCode = Trim(words(0))
                If (moduleCode = "LAB" Or moduleCode = "BTN" Or moduleCode = "CHB" Or moduleCode = "TOT" Or moduleCode = "GRB" Or moduleCode = "TAB") Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If moduleCode = "RBT" Then ShowLangRadio(Me, TabControl, words)
                If moduleCode = "CMB" Then ShowLangCombo(Me, TabControl, words)
                If moduleCode = "FRM" Then ShowLangForm(Me, words)
                If (moduleCode = "TST" Or moduleCode = "TSP") Then ShowLangToolStrip(Me, words)
                If moduleCode = "GRD" Then ShowLangGrid(Me, GridView, words)
                If (moduleCode = "MSG") Then
                    ' Only an ERR message line changes mErrorMsg; other MSG lines are ignored
                    ' here.
                    If words(1) = "ERR" Then mErrorMsg = ShowLangMSG(words(1), words)
                End If
                txtstr = objReader.ReadLine()
                ' Reading stops at the first blank line, so entries placed after one are never
                ' applied.
                If Trim(txtstr).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    ''' <summary>
    ''' A new connection object replaces the shared myConn on each search: 0 means OleDb, 1
    ''' SqlClient and 2 MySql. The adapter chosen below must use the same provider.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySql As String = ""
        Dim myDs As DataSet
        Dim mySeekText As Boolean = False
        Dim myParamSeek As String = "@Seek"
        Dim myParamBranch As String = "@BranchNo"
        ' OleDb binds parameters by position and not by name. So the order of the AddWithValue
        ' calls below must match the order of the placeholders in the SQL.
        If myDatabasetype = 0 Then
            myParamSeek = "?"
            myParamBranch = "?"
        End If
        If RadioButton1.Checked = True Then
            ' The date mode puts the SeekDate output directly into the text and uses no @Seek
            ' parameter. Only the branch parameter is bound in that case.
            mySql = "Select * From Apdeposithead Where Days Between " & SeekDate(TxtBegin.DateTime) & " And " & SeekDate(TxtEnd.DateTime) & " "
        End If

        If RadioButton2.Checked = True Then
            mySql = "Select * From Apdeposithead Where Apname Like " & myParamSeek & " "
            mySeekText = True
        End If

        If RadioButton3.Checked = True Then
            mySql = "Select * From Apdeposithead Where Apcode Like " & myParamSeek & " "
            mySeekText = True
        End If

        If RadioButton4.Checked = True Then
            mySql = "Select * From Apdeposithead Where Docno Like " & myParamSeek & " "
            mySeekText = True
        End If

        ' The branch filter and ordering are added to whichever base query was chosen, so results
        ' never mix branches.
        mySql = mySql & " And BranchNo = " & myParamBranch & " Order By Days,Docno"

        Try
            With myConn
                ' Closing first lets the shared connection take the current myStrConn even if an
                ' earlier call left it open.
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
            ' The text is wrapped for a contains match. For example, typing abc searches for
            ' %abc%, which matches xabcy. The seek placeholder comes before the branch placeholder
            ' in the text, and this is added first, which keeps OleDb positions aligned.
            If mySeekText Then myAdapter.SelectCommand.Parameters.AddWithValue(myParamSeek, "%" & TxtSeek.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue(myParamBranch, myBranchNo)

            myDs = New DataSet
            myAdapter.Fill(myDs, "Apdeposithead")

            ' The grid is bound to a fresh table each search, so earlier results are replaced, not
            ' appended.
            GridControl.DataSource = myDs.Tables("Apdeposithead")

            myConn.Close()

        Catch ex As Exception
            ' Failures are only reported. The grid keeps whatever data it showed before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets to date-range mode with both dates set to today. This is the state used on load, by
    ''' the Clear button and by F4.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Now
        TxtEnd.DateTime = Now
        RadioButton1.Checked = True
        TxtBegin.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' With no rows, nothing is stored, and the form still closes with an empty result.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub

    Private Sub Frm_seekapdeposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward, and Up moves it back with Shift+Tab, so the
            ' fields can be walked with the keyboard.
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

        ' Comparison binds tighter than And, so this means Control held and the key is L. The form
        ' name is passed to the language dialog through myFormParameterStrA, then cleared
        ' afterwards.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim form As New Frm_language
                If myFormSize = "ORG" Then form.Location = New System.Drawing.Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then form.StartPosition = FormStartPosition.CenterScreen
                form.ShowDialog()
                form.Dispose()
                myFormParameterStrA = ""
            End If
        End If

    End Sub

    Private Sub Frm_seekapdeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Swallows the Enter character after KeyDown has already turned it into a Tab, so controls
        ' do not also act on the Enter.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        TxtSeek.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtSeek.Text = ""
        TxtBegin.DateTime = Now
        TxtEnd.DateTime = Now
    End Sub
    ''' <summary>
    ''' The three text modes share one layout: the search box is shown, the date inputs are hidden,
    ''' and both the text and dates are reset so a stale value from the previous mode is not used.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Now
        TxtEnd.DateTime = Now
    End Sub
    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Now
        TxtEnd.DateTime = Now
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        TxtSeek.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtSeek.Text = ""
        TxtBegin.DateTime = Now
        TxtEnd.DateTime = Now
    End Sub
End Class
