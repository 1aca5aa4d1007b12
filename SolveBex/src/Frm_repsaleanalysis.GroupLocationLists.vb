' Fills the report form's filter controls and resets it to its default state. ClearText hides and
' resets the criteria widgets, then calls SetLocationcode, SetStgroupcode and SetArgroupcode. Each
' of those reloads one combo box from the database, using the shared myConn, myCmd and mySqldr
' objects, as "ALL" followed by "code = description" rows. The matching Get functions parse the
' selected text back into a bare code for the report query. ClearChart resets both charts to one
' labelled point per series. Keyboard and toolbar handlers route F4, F5 and F6 and the print
' buttons to ClearText or PrintData.
Imports MySql.Data
Imports DevExpress.XtraCharts
Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the criteria panel to its start state: only the year label stays visible. Dates
    ''' default to today, the top count defaults to 30 and the first item of each combo is selected.
    ''' All three lookup combos are reloaded from the database, so F4 also picks up new codes.
    ''' </summary>
    Private Sub ClearText()
        LbMultibegin.Visible = False : LbStgroupcode.Visible = False : LbLocationmain.Visible = False : LbTaxtype.Visible = False : LbSaletype.Visible = False : LbPersonbegin.Visible = False : LbUserbegin.Visible = False : LbStbegin.Visible = False
        LbYear.Visible = True : LbFirstday.Visible = False : LbEndday.Visible = False : LbTopquan.Visible = False : LbTopcondition.Visible = False : LbMultiend.Visible = False : LbMonth.Visible = False : LbYears.Visible = False
        TxtMultibegin.Text = ""
        ' The year box gets the system calendar year, and it is moved to a fixed spot beside the
        ' year label.
        TxtYear.Text = Year(Date.Now) : TxtYear.Location = New Point(697, 32) : TxtMultibegin.Visible = False
        Dim mYear As String = ""
        If Year(Date.Now) < 2500 Then
            mYear = (Year(Date.Now) + 543)
        Else
            mYear = Year(Date.Now)
        End If
        TxtBeginday.Visible = False : TxtBeginday.DateTime = Date.Now : TxtEndday.Visible = False : TxtEndday.DateTime = Date.Now : TxtTop.Visible = False : TxtTop.Value = 30 : TxtMultiend.Visible = False
        ComboLocationmain.Visible = False : ComboStgroupcode.Visible = False : ComboTaxtype.Visible = False : ComboTaxtype.SelectedIndex = 0 : ComboSaletype.Visible = False : ComboSaletype.SelectedIndex = 0
        ' Month indexes are zero-based, so January (Month = 1) selects index 0 and December
        ' selects index 11.
        ComboMonth.SelectedIndex = Date.Now.Month - 1 : ComboTop.SelectedIndex = 0 : ComboTop.Visible = False : ComboMonth.Visible = False
        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False : BtnRefreshStgroup.Visible = False : BtnRefreshLocation.Visible = False
        ProgressBar.Value = 0
        ' These three calls each open and close a database connection in turn, through the shared
        ' myConn and myCmd.
        SetLocationcode()
        SetStgroupcode()
        SetArgroupcode()
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Each profit series is renamed to a month abbreviation, Thai when myLanguage is "TH" and
    ''' English otherwise, by series position. Each top-customer series is lettered A to E. Every
    ''' series is emptied and given one point whose argument is its own label.
    ''' </summary>
    Private Sub ClearChart()
        Dim mLabel() As String
        Dim mLabel2() As String

        If myLanguage = "TH" Then
            mLabel2 = New String(11) {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            mLabel2 = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If
        ' Series 0 becomes January, series 1 becomes February and so on.
        For i As Integer = 0 To ChartProfit.Series.Count - 1
            Dim s As Series = ChartProfit.Series(i)
            If i < mLabel2.Length Then
                s.Name = mLabel2(i)
            Else
                s.Name = "Unnamed"
            End If
            ' Clear older data points.
            s.Points.Clear()

            ' Add new data points.
            Dim p As New SeriesPoint(mLabel2(i))
            s.Points.Add(p)
        Next
        ' Top-customer series are labelled by position: A for the first series through E for the
        ' fifth.
        mLabel = New String(4) {"A", "B", "C", "D", "E"}
        For b As Integer = 0 To ChartTopcustomer.Series.Count - 1
            Dim s As Series = ChartTopcustomer.Series(b)
            If b < mLabel.Length Then
                s.Name = mLabel(b)
            Else
                s.Name = "Unnamed"
            End If
            ' Clear older data points.
            s.Points.Clear()

            ' Add new data points.
            Dim p As New SeriesPoint(mLabel(b))
            s.Points.Add(p)
        Next
    End Sub

    Private Sub BtnRefreshStgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshStgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Rebuilds the stock-group combo from the Stgroupcode table, sorted by code, with "ALL" always
    ''' first. On any failure the error text is shown after the mErrorMsg prefix and the connection
    ''' is closed. The combo may then hold only "ALL" or nothing, depending on where the failure
    ''' happened.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mSql As String = ""
        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. myConn
        ' and myCmd must come from the same provider, or assigning the command's Connection fails.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myOldr As OleDb.OleDbDataReader
        Dim mySqlr As SqlClient.SqlDataReader
        Dim myMyqlr As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection that is already open is closed first so that its ConnectionString
                ' can be reassigned.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Each entry is written as "code = description". GetStgroupcode relies on this
                ' spacing to cut the code back out.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : myConn.Close() : Exit Sub
        Finally
            ' Runs on both the normal and the error exit, so the wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Scans the selected text from right to left, and each "=" found overwrites the result, so the
    ''' leftmost "=" wins. The result keeps the characters before that "=", minus the space in front
    ''' of it. For "A01 = Widgets" the "=" is at position 5, so Mid(text, 1, 3) gives "A01". For
    ''' "ALL", which has no "=", the result is an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mI As Integer = 0
        GetStgroupcode = ""
        For mI = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mI, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mI - 2)
            End If
        Next
        Return GetStgroupcode
    End Function

    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    ''' <summary>
    ''' Loads location codes the same way as SetStgroupcode, from the Locationcode table.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim mSql As String = ""
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myOldr As OleDb.OleDbDataReader
        Dim mySqlr As SqlClient.SqlDataReader
        Dim myMyqlr As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' Count is at least one here, because "ALL" was added before reading.
            If ComboLocationmain.Items.Count > 0 Then
                ' In branch mode the database rows and "ALL" are replaced by the user's own
                ' location as the only choice. GetLocationcode then always returns myLocationcode.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ComboLocationmain.SelectedIndex = 0
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : myConn.Close() : Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same leftmost-"=" parsing as GetStgroupcode. An empty string means "ALL" is
    ''' selected.
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim mI As Integer = 0
        GetLocationcode = ""
        For mI = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, mI, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationmain.Text, 1, mI - 2)
            End If
        Next
        Return GetLocationcode
    End Function

    Private Sub BtnRefreshArgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshArgroupcode.Click
        SetArgroupcode()
    End Sub

    ''' <summary>
    ''' Loads customer-group codes the same way, from the Argroupcode table, with "ALL" first.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim mSql As String = ""
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myOldr As OleDb.OleDbDataReader
        Dim mySqlr As SqlClient.SqlDataReader
        Dim myMyqlr As MySqlClient.MySqlDataReader
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Argroupcode Order by Argroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboArgroupcode.Items.Clear()
            ComboArgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            Loop
            mySqldr.Close()
            If ComboArgroupcode.Items.Count > 0 Then ComboArgroupcode.SelectedIndex = 0
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : myConn.Close() : Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same parsing as GetStgroupcode, applied to the customer-group combo.
    ''' </summary>
    Public Function GetArgroupcode() As String
        Dim mI As Integer = 0
        GetArgroupcode = ""
        For mI = ComboArgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboArgroupcode.Text, mI, 1) = "=" Then
                GetArgroupcode = Mid(ComboArgroupcode.Text, 1, mI - 2)
            End If
        Next
        Return GetArgroupcode
    End Function

    ''' <summary>
    ''' Enter and Down move focus to the next control by sending Tab, and Up sends Shift+Tab ("+" is
    ''' Shift in SendKeys). F4 resets the criteria, F5 prints ("P"), F6 opens the designer ("D") and
    ''' F9 closes the form.
    ''' </summary>
    Private Sub Frm_repsaleanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then  'SS Version Simple Version
                ' The language form receives this form's name through the shared
                ' myFormParameterStrA. It is placed at the stored screen position or centred,
                ' depending on myFormSize, and it is disposed once closed.
                myFormParameterStrA = Me.Name
                Dim Frm_language As New Frm_language
                If myFormSize = "ORG" Then Frm_language.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then Frm_language.StartPosition = FormStartPosition.CenterScreen
                Frm_language.ShowDialog()
                Frm_language.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_repsaleanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled after KeyDown has already turned the key into a
        ' Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The toolbar Print and Design buttons call PrintData with the same "P" and "D" modes as F5
    ''' and F6.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
