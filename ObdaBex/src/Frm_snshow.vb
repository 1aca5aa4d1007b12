''' <summary>
''' Lets the user search the Stcard rows for one stock code, filtered by typed text, and hands the
''' chosen row back through the shared strings myFormParameterStrA, B and C before closing. On load
''' it clears those strings, applies the language file, runs a search if TxtStcode was filled in
''' beforehand, and then starts a timer that moves focus to the search box. Every search path goes
''' through SeekData, which builds its SQL from myWorkBranch and myDatabasetype and binds the result
''' to the grid. The keyboard and language dialogs reuse the same shared strings, so each handler
''' resets them after use.
''' </summary>
Public Class Frm_snshow
    ''' <summary>
    ''' This prefix starts every error message, and an "MSG,ERR" line in the language file can
    ''' replace it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_snshow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These start empty, so a caller that sees empty strings after the form closes knows that
        ' no row was chosen, for example after Exit.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        Call SetLanguage()
        ' A search runs on load only when the caller set the stock code before showing the form.
        If Trim(TxtStcode.Text).Length > 0 Then
            Call SeekData()
        End If
        ' Focus is moved on the timer's first tick rather than here, and that tick turns the timer
        ' off again.
        TimerFocus.Enabled = True
    End Sub
    Private Sub SetLanguage()
        Dim myPath As String
        Dim myFile As System.IO.StreamReader
        Dim mySentence As String
        Dim myreadline As String
        Dim My_StrArray() As String

        ' Each line is split on commas, and its first field is a tag that picks which helper
        ' applies it. If the file is missing, the designer texts stay unchanged.
        myPath = Application.StartupPath & "\Language\Frm_possnshow.ns"
        If Not System.IO.File.Exists(myPath) Then Exit Sub
        myFile = System.IO.File.OpenText(myPath)
        Try
            mySentence = myFile.ReadLine

            While Not mySentence Is Nothing
                My_StrArray = Split(mySentence, ",")
                myreadline = Trim(My_StrArray(0))
                If myreadline = "LAB" Or myreadline = "BTN" Or myreadline = "CHB" Or myreadline = "TOT" Or myreadline = "GRB" Or myreadline = "TAB" Then ShowLangText(Me, Me.TabControl, Me.ToolTip, My_StrArray)
                If myreadline = "RBT" Then ShowLangRadio(Me, Me.TabControl, My_StrArray)
                If myreadline = "CMB" Then ShowLangCombo(Me, Me.TabControl, My_StrArray)
                If myreadline = "FRM" Then ShowLangForm(Me, My_StrArray)
                If myreadline = "TST" Or myreadline = "TSP" Then ShowLangToolStrip(Me, My_StrArray)
                If myreadline = "GRD" Then ShowLangGrid(Me, Me.GridView, My_StrArray)
                If myreadline = "MSG" Then
                    If My_StrArray(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(My_StrArray(1), My_StrArray)
                    End If
                End If
                mySentence = myFile.ReadLine
                ' At end of file ReadLine returns Nothing and Trim turns it into an empty string.
                ' A blank line therefore ends reading just as end of file does, and no line after
                ' it is applied.
                If Trim(mySentence).Length = 0 Then Exit While
            End While
            myFile.Close()

        Finally
            If Not myFile Is Nothing Then
                DirectCast(myFile, IDisposable).Dispose()
            End If
        End Try
    End Sub

    Private Sub SeekData()
        ' Value 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. Any other value leaves
        ' the existing myConn and myCmd in place.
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
        Dim mySqlStr As String = ""
        ' With "N" the search covers all locations. With any other value it is limited to
        ' myLocationcode.
        If myWorkBranch = "N" Then
            mySqlStr = _
           "Select * From Stcard " & _
           "Where Stcode =" & ParamName("Stcode") & " " & _
           "And Inseries Like " & ParamName("Inseries") & " " & _
           "And SNstatus = 'Y' " & _
           "Order By Inseries"
        Else
            mySqlStr = _
          "Select * From Stcard " & _
          "Where Stcode =" & ParamName("Stcode") & " " & _
          "And Inseries Like " & ParamName("Inseries") & " " & _
          "And SNstatus = 'Y' " & _
            "And  Locationcode = " & ParamName("Locationcode") & " " & _
          "Order By Inseries"
        End If
        Try
            With myConn
                ' The connection is closed first because the connection string cannot be changed
                ' on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlStr, myConn)
            End Select
            ' Parameters are added in the same order as their placeholders in the SQL. OleDb needs
            ' this because its "?" markers are matched by position, not by name.
            With myAdapter.SelectCommand.Parameters
                .AddWithValue("@Stcode", TxtStcode.Text)
                ' The text is wrapped in wildcards for a contains match, so "12" matches "A123".
                ' Empty text returns every serial row for the stock code.
                .AddWithValue("@Inseries", "%" & TxtSeek.Text & "%")
                If myWorkBranch <> "N" Then .AddWithValue("@Locationcode", myLocationcode)
            End With
            Dim mydataset As New DataSet
            myAdapter.Fill(mydataset, "Stcard")
            GridControl.DataSource = mydataset.Tables("Stcard")
            myConn.Close()
            TxtSeek.Focus()
        Catch ex As Exception
            ' On failure the grid keeps its previous data source.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Function ParamName(ByVal myName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & myName
    End Function

    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub

    Private Sub GridView_DoubleClick(sender As Object, e As EventArgs) Handles GridView.DoubleClick
        ' An empty grid leaves the return strings empty and keeps the form open.
        If GridView.RowCount = 0 Then Exit Sub
        ' The caller reads these values after the form closes.
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Inseries")
        myFormParameterStrB = GridView.GetFocusedRowCellValue("Locationcode")
        myFormParameterStrC = GridView.GetFocusedRowCellValue("Stcarditem")
        Me.Close()
    End Sub

    Private Sub BtnClearinput_Click(sender As Object, e As EventArgs) Handles BtnClearinput.Click
        TxtSeek.Text = ""
        SeekData()
        TxtSeek.Focus()
    End Sub

    Private Sub BtnUp_Click(sender As Object, e As EventArgs) Handles BtnUp.Click
        GridView.MovePrev()
        TxtSeek.Focus()
    End Sub

    Private Sub BtnDown_Click(sender As Object, e As EventArgs) Handles BtnDown.Click
        GridView.MoveNext()
        TxtSeek.Focus()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Does the same as a double-click on a row.
        If GridView.RowCount = 0 Then Exit Sub
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Inseries")
        myFormParameterStrB = GridView.GetFocusedRowCellValue("Locationcode")
        myFormParameterStrC = GridView.GetFocusedRowCellValue("Stcarditem")
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub TxtSeek_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSeek.KeyDown
        If e.KeyCode = Keys.Enter Then
            SeekData()
            TxtSeek.Focus()
        End If
    End Sub

    Private Sub BtnKey_Click(sender As Object, e As EventArgs) Handles BtnKey.Click
        myFormParameterStrA = ""
        ' The current search text goes to the keyboard dialog in B, and the typed result comes
        ' back in A.
        myFormParameterStrB = Trim(TxtSeek.Text)
        Dim myform As New Frm_keyboard
        ' Dividing by 1 puts the dialog against the bottom of the working area. With a height of
        ' 768 and a form of 300, Top is 468.
        myform.Top = (Screen.PrimaryScreen.WorkingArea.Height - myform.Height) / 1
        myform.Left = (Screen.PrimaryScreen.WorkingArea.Width - myform.Width) / 2
        myform.ShowDialog(Me)
        myform.Dispose()
        If myFormParameterStrA.Length > 0 Then
            TxtSeek.Text = Trim(myFormParameterStrA)
        Else
            TxtSeek.Text = ""
        End If
        ' These are cleared so that the keyboard text is not read later as a row selection.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        SeekData()
        TxtSeek.SelectionStart = TxtSeek.Text.Length
        TxtSeek.SelectionLength = TxtSeek.Text.Length
        TxtSeek.Focus()
    End Sub

    Private Sub Frm_snshow_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+L opens the language editor, with this form's language file name passed in A. It is
        ' skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            myFormParameterStrA = "Frm_possnshow"
            Dim myform As New Frm_language
            myform.Location = New Point(129, 101)
            myform.ShowDialog()
            myform.Dispose()
            myFormParameterStrA = ""

        End If
        
    End Sub

    Private Sub TimerFocus_Tick(sender As Object, e As EventArgs) Handles TimerFocus.Tick
        TimerFocus.Enabled = False
        TxtSeek.Focus()
    End Sub
End Class
