' Sets up a cash-money report form: on load it applies translated text from a per-form language
' file, checks the current user's rights in the Permission table, sizes the layout for the "ORG"
' or "FHD" screen mode, and resets the filter controls. Every database step rebuilds the shared
' myConn and myCmd objects for the provider chosen by myDatabasetype, then opens a connection with
' myStrConn, runs one query through mySqldr and closes the connection again. ClearText fills the
' round-code and machine-number lists from the database. In FHD mode the yearly income and payment
' charts are reset and labelled as well. Keyboard shortcuts on the form drive clearing, printing,
' closing and the language editor.
Imports System.IO

Imports MySql.Data
Imports MySql.Data.MySqlClient

Imports DevExpress.XtraCharts
Imports Stimulsoft.Report
Imports System.Text.RegularExpressions

Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters: SetLanguage runs first so that mErrorMsg, which the permission check uses
    ''' as the prefix of its error box, is already loaded, and the layout is sized before ClearText
    ''' refills and hides the filter controls.
    ''' </summary>
    Private Sub Frm_repcashmoney_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, Me.TabControl)                          '---- Language File 
        SetLanguage()                                                        '---- Call Language Procedure
        ' Read after SetLanguage, so it holds the title as left by any FRM record in the language
        ' file.
        mFormtext = Me.Text
        CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Only the two values "ORG" and "FHD" change anything; any other myFormSize keeps the designer
    ''' size and skips the chart reset and FHD labels.
    ''' </summary>
    Private Sub Formsizemode()
        '----------
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBox1.Size = New Size(510, 485)
        End If
        '----------
        If myFormSize = "FHD" Then
            ' The larger layout shows the second tab control, which holds the yearly charts, and
            ' moves the progress bar down to match the taller group box.
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBox1.Size = New Size(510, 756)
            '----------
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If
            ' Both calls read myLanguage, so the month names and the FHD captions come out in the
            ' same language.
            Call ClearChart()
            Call SetLanguageFHD()                                    '----- Set Language FHD
        End If
    End Sub

    ''' <summary>
    ''' Reads the language file line by line, splits each line on commas, and uses the trimmed first
    ''' field as a record tag that picks the helper applying the text to controls on the main tab
    ''' control. If the file is missing, the design-time text stays and the three message variables
    ''' keep whatever values they already had.
    ''' </summary>
    Private Sub SetLanguage()                                    '---- Language File 
        Dim mFileName As String
        Dim myRecordString As String
        Dim myFileString() As String
        Dim myField As String

        mFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If IO.File.Exists(mFileName) = False Then                    '---- Check Language File Have or Not
        Else
            Using objReader As IO.StreamReader = IO.File.OpenText(mFileName)
                '----------
                ComboPaytype.Items.Clear()
                ComboRoundcode.Items.Clear()
                ComboMachineno.Items.Clear()
                '----------
                myRecordString = objReader.ReadLine()                   '---- First Line
                ' The loop stops at end of file or at the first blank line, so any records after a
                ' blank line are never applied.
                While (Not myRecordString Is Nothing)                   '---- Check First Line
                    myFileString = Split(myRecordString, ",")                '---- Command Line From Language File
                    myField = Trim(myFileString(0))                     '---- Remove Blank
                    '---------- Define Field 
                    If myField = "LAB" Or myField = "BTN" Or myField = "CHB" Or myField = "TOT" Or myField = "GRB" Or myField = "TAB" Then                                                                             '---- Label    
                        Call ShowLangText(Me, Me.TabControl, ToolTip, myFileString)
                    End If
                    If myField = "RBT" Then                                 '---- Radio Button
                        Call ShowLangRadio(Me, Me.TabControl, myFileString)
                    End If
                    If myField = "CMB" Then                                 '---- Combo Box
                        Call ShowLangCombo(Me, Me.TabControl, myFileString)
                    End If
                    If myField = "FRM" Then                                 ' ---- Form
                        Call ShowLangForm(Me, myFileString)
                    End If
                    If myField = "TST" Or myField = "TSP" Then              '---- Tool Strip
                        Call ShowLangToolStrip(Me, myFileString)
                    End If
                    If myField = "MSG" Then                                 '---- Message
                        ' For MSG records the second field chooses which of the warning, not-found
                        ' or error message variables receives the text; other subtypes are
                        ' ignored.
                        If myFileString(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(myFileString(1), myFileString)
                        End If
                        If myFileString(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(myFileString(1), myFileString)
                        End If
                        If myFileString(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(myFileString(1), myFileString)
                        End If
                    End If
                    '----------
                    myRecordString = objReader.ReadLine()                     '---- Next Line
                    ' Trim turns Nothing into an empty string, so reaching end of file also exits
                    ' here, and a line holding only spaces counts as blank.
                    If Trim(myRecordString).Length = 0 Then Exit While           '---- When Field Blank Exit
                End While
                '----------
                objReader.Close()
            End Using
        End If
    End Sub
    Private Sub SetLanguageFHD()
        Dim mFileName As String
        Dim myLineString As String
        Dim myFileString() As String
        Dim myField As String
        Dim myIndex As Integer = 0
        Dim myText As String = ""

        ' A separate file with an FHD suffix targets the FHD tab control with the same tags,
        ' except that MSG records are not handled here.
        mFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If IO.File.Exists(mFileName) = False Then                    '---- Check Language File Have or Not
        Else
            Using objReader As IO.StreamReader = IO.File.OpenText(mFileName)
                myLineString = objReader.ReadLine()                      '---- First Line
                While (Not myLineString Is Nothing)                     '---- Check First Line
                    myFileString = Split(myLineString, ",")                  '---- Command Line From Language File
                    myField = Trim(myFileString(0))                     '---- Remove Blank
                    '---------- Define Field 
                    If myField = "LAB" Or myField = "BTN" Or myField = "CHB" Or myField = "TOT" Or myField = "GRB" Or myField = "TAB" Then                                                                             '---- Label    
                        Call ShowLangText(Me, Me.TabControlFHD, ToolTip, myFileString)
                    End If
                    If myField = "RBT" Then                                 '---- Radio Button
                        Call ShowLangRadio(Me, Me.TabControlFHD, myFileString)
                    End If
                    If myField = "CMB" Then                                 '---- Combo Box
                        Call ShowLangCombo(Me, Me.TabControlFHD, myFileString)
                    End If
                    If myField = "FRM" Then                                 ' ---- Form
                        Call ShowLangForm(Me, myFileString)
                    End If
                    If myField = "TST" Or myField = "TSP" Then              '---- Tool Strip
                        Call ShowLangToolStrip(Me, myFileString)
                    End If
                    '----------
                    myLineString = objReader.ReadLine()                     '---- Next Line
                    If Trim(myLineString).Length = 0 Then Exit While        '---- When Field Blank Exit
                End While
                '----------
                objReader.Close()
            End Using
            '----------
            If myLanguage = "TH" Then
                LbCash.Text = "เงินสด"
                LbCredit.Text = "บัตรเคดิต"
                LbMoneytransfer.Text = "เงินโอน"
                LbOther.Text = "อื่นๆ"
                LbSaleyear.Text = "ข้อมูลประจำปี"
                '----------
                CType(ChartIncome.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปข้อมูลการรับเงินประจำปี"
                CType(ChartPayment.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปข้อมูลการจ่ายเงินประจำปี"
            Else
                LbCash.Text = "Cash"
                LbCredit.Text = "Credit card"
                LbMoneytransfer.Text = "Money transfer"
                LbOther.Text = "Other"
                LbSaleyear.Text = "Yearly Data"
                '----------
                CType(ChartIncome.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual income summary"
                CType(ChartPayment.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual payment summary"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the Permission row for the current user and this form's name, and applies its
    ''' Canopen, Canprint and Candesign flags; only an upper-cased "N" restricts anything.
    ''' </summary>
    Private Sub CleckPermission()
        ' A myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as the objects from the
        ' previous query.
        Select Case myDatabasetype
            Case 0                                                     '---- Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1                                                     '---- Sqlserverexpress           
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2                                                     '---- MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        '---------- Check Permission
        Dim myFormname As String
        Dim mySQL As String = ""
        myFormname = Me.Name
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '----------
            mySQL = "Select * From Permission Where Usercode=@Usercode "
            mySQL = mySQL & "And Formname='" & myFormname & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' A user code of Nothing is sent as an empty string.
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                '----------
                mySqldr = .ExecuteReader()
            End With
            '------------------------------
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is queued with BeginInvoke, so it runs after the Load handler returns
                ' instead of in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            Call MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending simulated Tab and
    ''' Shift+Tab keys. F4 clears the filters, F5 and F6 call PrintData with "P" and "D", F9 closes
    ''' the form, and F12 passes the title through SwitchMode.
    ''' </summary>
    Private Sub Frm_repcashmoney_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then                               '  Press Enter Go to Next Control
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then                              ' Press F4 Clear
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then                              '  Press F9 Exit
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then                             '  Press F12 Display Mode
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myForm As New Frm_language
                If myFormSize = "ORG" Then
                    myForm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myForm.StartPosition = FormStartPosition.CenterScreen
                End If
                myForm.ShowDialog()
                myForm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_repcashmoney_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops the character from reaching the focused control after
        ' KeyDown has already turned it into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True                    '---- Press Enter Key On KeyPreview Is True
    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Returns the filters to their starting state: RadioButton8 is selected, both dates are set to
    ''' today, the round-code and machine-number lists are reloaded from the database, and only the
    ''' date range stays visible.
    ''' </summary>
    Private Sub ClearText()                        ' Clear Screen
        RadioButton8.Checked = True
        '----------
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtMulticode.Text = ""
        '----------
        Call SetRoundcode()
        Call SetMachineno()
        '----------
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        '----------
        LbPaytype.Visible = False
        ' The first pay type is selected only when the list has items, since index 0 is invalid on
        ' an empty list.
        If ComboPaytype.Items.Count > 0 Then ComboPaytype.SelectedIndex = 0
        ComboPaytype.Visible = False
        '----------
        LbRoundcode.Visible = False
        ComboRoundcode.Visible = False
        BtnRoundcoderefresh.Visible = False
        '----------
        LbMachineno.Visible = False
        LbPersoncode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        '----------
        LbPersoncode.Visible = False
        LbUsercode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        '----------
        LbMachineno.Visible = False
        ComboMachineno.Visible = False
        BtnMachinenorefresh.Visible = False
        '----------
        TxtBeginday.Focus()
    End Sub

    ''' <summary>
    ''' For both charts, each series is renamed by its position to a month abbreviation in the
    ''' current language and reset to a single point that carries only that month as its argument.
    ''' For example, series 2 becomes "Mar" holding one point "Mar".
    ''' </summary>
    Private Sub ClearChart()
        Dim MonthNames() As String
        '----------
        If myLanguage = "TH" Then
            MonthNames = New String(11) {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย",
                                     "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            MonthNames = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun",
                                      "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If
        '----------
        Dim I As Integer
        Dim J As Integer
        Dim oSeries As DevExpress.XtraCharts.Series
        Dim oSeriesPoint As DevExpress.XtraCharts.SeriesPoint
        '----------
        For I = 0 To ChartIncome.Series.Count - 1
            oSeries = ChartIncome.Series(I)
            '----------
            If I < MonthNames.Length Then
                oSeries.Name = MonthNames(I)
            Else
                oSeries.Name = "Unnamed"
            End If
            '----------
            oSeries.Points.Clear()
            '----------
            oSeriesPoint = New DevExpress.XtraCharts.SeriesPoint(MonthNames(I))
            oSeries.Points.Add(oSeriesPoint)
        Next I
        '----------
        For J = 0 To ChartPayment.Series.Count - 1
            oSeries = ChartPayment.Series(J)
            '----------
            If J < MonthNames.Length Then
                oSeries.Name = MonthNames(J)
            Else
                oSeries.Name = "Unnamed"
            End If
            '----------
            oSeries.Points.Clear()
            '----------
            oSeriesPoint = New DevExpress.XtraCharts.SeriesPoint(MonthNames(J))
            oSeries.Points.Add(oSeriesPoint)
        Next J
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnMachinenorefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnMachinenorefresh.Click
        Call SetMachineno()
    End Sub

    ''' <summary>
    ''' Fills the machine-number list with the distinct Machineno values from Cashhead, sorted by
    ''' the GROUP BY and ORDER BY, skips empty values, and selects the first entry if there is one.
    ''' </summary>
    Private Sub SetMachineno()                                 '---- Machine No.
        Select Case myDatabasetype
            Case 0                                                     '---- Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1                                                     '---- Sqlserverexpress
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2                                                     '---- MySql
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        '---------- 
        Dim mySQL As String = ""
        '----------
        Try
            Cursor.Current = Cursors.WaitCursor
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '---------- Machine No.
            mySQL = "Select Machineno From Cashhead Group By Machineno "
            mySQL = mySQL & " Order By Machineno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                '----------
                mySqldr = .ExecuteReader()
            End With
            '------------------------------
            ComboMachineno.Items.Clear()
            While mySqldr.Read()
                If mySqldr.Item("Machineno") <> "" Then ComboMachineno.Items.Add(mySqldr.Item("Machineno"))
            End While
            mySqldr.Close()
            If ComboMachineno.Items.Count > 0 Then ComboMachineno.SelectedIndex = 0
            myConn.Close()
        Catch ex As Exception
            Call MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Wired to the round-code refresh button; it reloads the round-code list through SetRoundcode.
    ''' </summary>
    Private Sub BtnLocationrefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRoundcoderefresh.Click
        Call SetRoundcode()
    End Sub

End Class
