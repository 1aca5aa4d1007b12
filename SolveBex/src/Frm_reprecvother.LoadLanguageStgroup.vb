' Drives a goods-receipt report form. On load it applies translated captions from a per-form
' language file, checks the user's Permission row to gate printing, design and opening, and sizes
' the layout for ORG or FHD screen mode. It then resets the filter controls. FHD mode also shows a
' statistics tab whose year box and two charts are reset here. Every query goes through the shared
' myConn, myCmd and mySqldr globals, rebuilt for the configured database type before each use, so
' queries run one at a time.
Imports MySql.Data
Imports DevExpress.XtraCharts
Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here. SetLanguage runs before CleckPermission so mErrorMsg already holds the
    ''' translated prefix if the permission query fails, and mFormtext captures the caption after
    ''' translation. ClearText runs last, so its combo reloads and default visibility are the final
    ''' state.
    ''' </summary>
    Private Sub Frm_reprecvother_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

        ' In the SS version RadioButton18 is hidden, so that report option cannot be chosen.
        If myVersion = "SS" Then
            RadioButton18.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Any myFormSize other than ORG or FHD leaves the designer size untouched. Only FHD shows the
    ''' statistics tab, so only FHD resets the charts and sets their captions.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(8, 497)
            GroupBox1.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(8, 765)
            GroupBox1.Size = New Size(510, 753)
            ' Years below 2500 are taken as Gregorian and shifted by 543 to the Buddhist year, so
            ' 2024 becomes 2567. A clock already reporting a Buddhist year is used as is.
            If System.DateTime.Now.Year < 2500 Then
                TxtSaleyear.Text = System.DateTime.Now.Year + 543
            Else
                TxtSaleyear.Text = System.DateTime.Now.Year
            End If
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim strLanguagefile As String
        ' The file is found by the form's Name under Language beside the executable. If it is
        ' missing, the designer captions stay and the message fields keep their earlier values.
        strLanguagefile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(strLanguagefile) Then
            Exit Sub
        End If
        ' Each line is comma-separated with a scope code first, and the matching ShowLang helper
        ' receives the whole split line. Reading stops at end of file or at the first blank line,
        ' so anything after a blank line is ignored.
        Using Reader As System.IO.StreamReader = System.IO.File.OpenText(strLanguagefile)
            ComboStgroupcode.Items.Clear()
            Dim strLine As String
            strLine = Reader.ReadLine()
            Do While Not strLine Is Nothing
                Dim aryLine() As String = Split(strLine, ",")
                Dim strScope As String
                strScope = Trim(aryLine(0))
                If strScope = "LAB" Or strScope = "BTN" Or strScope = "CHB" Or strScope = "TOT" Or strScope = "GRB" Or strScope = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, aryLine)
                End If
                If strScope = "RBT" Then
                    ShowLangRadio(Me, TabControl, aryLine)
                End If
                If strScope = "CMB" Then
                    ShowLangCombo(Me, TabControl, aryLine)
                End If
                If strScope = "FRM" Then
                    ShowLangForm(Me, aryLine)
                End If
                If strScope = "TST" Or strScope = "TSP" Then
                    ShowLangToolStrip(Me, aryLine)
                End If
                ' MSG lines need a second field naming the message: WAN, NFD or ERR fill the
                ' warning, not-found and error prefixes used in message boxes. Other keys are
                ' skipped.
                If strScope = "MSG" Then
                    If aryLine(1) = "WAN" Then mWarningMsg = ShowLangMSG(aryLine(1), aryLine)
                    If aryLine(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(aryLine(1), aryLine)
                    If aryLine(1) = "ERR" Then mErrorMsg = ShowLangMSG(aryLine(1), aryLine)
                End If
                strLine = Reader.ReadLine()
                ' Trim of Nothing gives an empty string, so this same check also ends the loop at
                ' end of file.
                If Trim(strLine).Length = 0 Then Exit Do
            Loop
            Reader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Captions for the FHD statistics widgets are fixed text rather than read from the language
    ''' file: Thai when myLanguage is TH, English otherwise. Each chart needs at least one title.
    ''' </summary>
    Private Sub SetLanguageFHD()
        If myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotaldoc.Text = "จำนวนเอกสารการรับสินค้าประจำปี"
            LbTotalall.Text = "ยอดเงินการรับสินค้าประจำปี"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartYearSummary.Titles(0).Text = "สรุปยอดเงินการรับสินค้าประจำปี"
            ChartYearSummarybytype.Titles(0).Text = "สรุปยอดเงินการรับสินค้าประจำปีตามประเภทการรับ"
        Else
            TabPage4.Text = "Statistical Data"
            LbTotaldoc.Text = "Total Documents"
            LbTotalall.Text = "Recieved Product Amount"
            LbSaleyear.Text = "Yearly Data"
            ChartYearSummary.Titles(0).Text = "Annual Recieved Product Amount By Months"
            ChartYearSummarybytype.Titles(0).Text = "Annual Recieved Product Amount By Types"
        End If
    End Sub
    ''' <summary>
    ''' Looks up the Permission row for the current user code and this form's Name. With no row,
    ''' nothing is disabled and the form stays open. Flags are compared upper-cased, so only an N in
    ''' either case restricts.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case DatabaseType.MSAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.MSSqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySqlServer
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim strFormname As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Permission Where Usercode=@Usercode "
            strSql = strSql & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                Dim prmUsercode As Object = .CreateParameter()
                prmUsercode.ParameterName = "@Usercode"
                ' Appending an empty string turns a Nothing user code into an empty string, so the
                ' parameter always has a value.
                prmUsercode.Value = myUserCode & ""
                .Parameters.Add(prmUsercode)
                Dim prmFormname As Object = .CreateParameter()
                prmFormname.ParameterName = "@Formname"
                prmFormname.Value = strFormname
                .Parameters.Add(prmFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                ' Close is queued with BeginInvoke because this runs inside the Load handler, so
                ' the form closes after Load returns.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any connection or query error is shown with the translated error prefix and leaves
            ' both toolbar items enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back. F5
    ''' and F6 call PrintData with P and D. F12 toggles the caption through SwitchMode.
    ''' </summary>
    Private Sub Frm_reprecvother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
        ' Ctrl+L opens the language editor for this form, passing the form name through
        ' myFormParameterStrA. The SS version skips it. The editor sits at myScreenX/myScreenY in
        ' ORG mode and is centred in FHD mode.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                If myFormSize = "ORG" Then
                    frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    frm.StartPosition = FormStartPosition.CenterScreen
                End If
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_reprecvother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keeps the Enter character from reaching the focused control, since KeyDown already
        ' turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets every filter to its default: today's date range, empty code ranges, the current year
    ''' and a fresh reload of both combos. Only the date-range controls stay visible, matching
    ''' RadioButton1, which is checked here.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtBeginday.DateTime = System.DateTime.Now
        TxtEndday.DateTime = System.DateTime.Now
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ' The year defaults to the Buddhist year, Gregorian plus 543. Only English with an en-GB
        ' culture gets the Gregorian year, so English under any other culture still sees, for
        ' example, 2567.
        TxtYear.Text = System.DateTime.Now.Year + 543
        If myLanguage = "EN" Then
            Dim strCultureInfo As String = System.Globalization.CultureInfo.CurrentCulture.ToString
            If strCultureInfo = "en-GB" Then
                TxtYear.Text = Year(DateTime.Now)
            End If
        End If
        SetLocationcode()
        SetStgroupcode()
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False
        ProgressBar.Value = 0
        TxtBeginday.Focus()
    End Sub

    ''' <summary>
    ''' Empties both charts and gives each series a single placeholder point. In the month chart,
    ''' series i is labelled with month i, so series 0 gets Jan and series 11 gets Dec.
    ''' </summary>
    Private Sub ClearChart()
        Dim MonthArray As String() = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        For i As Integer = 0 To ChartYearSummary.Series.Count - 1
            Dim chartSeries As Series = ChartYearSummary.Series(i)
            chartSeries.Points.Clear()
            Dim chartPoint As New SeriesPoint(MonthArray(i))
            chartSeries.Points.Add(chartPoint)
        Next i
        ' The by-type chart's first five series are renamed OC1 to OC5, and each gets one point
        ' with the same label.
        Dim salestypeArray As String() = {"OC1", "OC2", "OC3", "OC4", "OC5"}

        For i As Integer = 0 To ChartYearSummarybytype.Series.Count - 1
            Dim chartSeries As Series = ChartYearSummarybytype.Series(i)
            If i < salestypeArray.Length Then
                chartSeries.Name = salestypeArray(i) ' Set the series name
            Else
                chartSeries.Name = "Unnamed" ' Default name for additional series
            End If
            chartSeries.Points.Clear()
            Dim chartPoint As New SeriesPoint(salestypeArray(i))
            chartSeries.Points.Add(chartPoint)
        Next
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnStgrouprefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStgrouprefresh.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Rebuilds the group combo from the Stgroupcode table in code order. ALL always comes first,
    ''' and each row is shown as code = description, the format GetStgroupcode depends on. Selecting
    ''' index 0 leaves ALL chosen after every reload.
    ''' </summary>
    Private Sub SetStgroupcode()
        Select Case myDatabasetype
            Case DatabaseType.MSAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.MSSqlServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySqlServer
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSql = "Select * From Stgroupcode Order By Stgroupcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Recovers the code from the combo text by scanning backwards for "=". Each hit overwrites the
    ''' result, so the leftmost "=" wins, and intI - 2 drops both the "=" and the space before it.
    ''' For example, "A01 = Raw" has "=" at position 5, giving Mid(text, 1, 3) = "A01". ALL, or any
    ''' text without "=", returns an empty string.
    ''' </summary>
    Function GetStgroupcode() As String
        Dim strStgroupcode As String = ""
        Dim intI As Integer = 0
        strStgroupcode = ""
        ' Mid is 1-based and the scan starts at Length - 1, so an "=" in the last position is
        ' never found.
        For intI = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, intI, 1) = "=" Then
                strStgroupcode = Mid(ComboStgroupcode.Text, 1, intI - 2)
            End If
        Next
        Return strStgroupcode
    End Function

    Private Sub BtnLocationrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocationrefresh.Click
        SetLocationcode()
    End Sub

End Class
