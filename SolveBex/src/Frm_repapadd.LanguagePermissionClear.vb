' Part of the Frm_repapadd form that handles localisation, the per-user permission check, keyboard
' shortcuts, resetting the filter inputs and blanking the two monthly charts. SetLanguage and
' SetLanguageFHD read comma-separated lines from a language file named after the form and pass
' each line to a shared helper chosen by its leading tag. SetLanguage also loads the message
' prefixes, and CleckPermission later uses mErrorMsg, so it should run first. CleckPermission
' disables print and design from the Permission table, and the F5 and F6 shortcuts then check
' those same Enabled flags.
Imports DevExpress.XtraCharts
Imports System.IO

Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Skips silently when the file is absent. Each line is split on commas and field 0 is the tag.
    ''' For example, "MSG,ERR,..." stores a message in mErrorMsg, while "LAB,..." is applied to
    ''' controls through ShowLangText with TabControl.
    ''' </summary>
    Private Sub SetLanguage()
        Dim xNameFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If (Not System.IO.File.Exists(xNameFile)) Then
            Exit Sub
        End If
        Using sr = File.OpenText(xNameFile)
            Dim s As String = sr.ReadLine()
            Dim xReadFull As String
            Dim ArrReadFullX() As String
            ' The three combo lists are emptied before any line is read, so the file's CMB lines
            ' are applied to blank lists.
            ComboTaxtype.Items.Clear()
            ComboBuytype.Items.Clear()
            ComboLocationmain.Items.Clear()
            Do While Not (s Is Nothing)
                ArrReadFullX = Split(s, ",", -1, CompareMethod.Binary)
                xReadFull = Trim(ArrReadFullX(0))
                If xReadFull = "LAB" Or xReadFull = "BTN" Or xReadFull = "CHB" Or xReadFull = "TOT" Or xReadFull = "GRB" Or xReadFull = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, ArrReadFullX)
                End If
                If xReadFull = "RBT" Then
                    ShowLangRadio(Me, TabControl, ArrReadFullX)
                End If
                If xReadFull = "CMB" Then
                    ShowLangCombo(Me, TabControl, ArrReadFullX)
                End If
                If xReadFull = "FRM" Then
                    ShowLangForm(Me, ArrReadFullX)
                End If
                If xReadFull = "TST" Or xReadFull = "TSP" Then
                    ShowLangToolStrip(Me, ArrReadFullX)
                End If
                If xReadFull = "MSG" Then
                    ' Field 1 picks which of the three message fields gets the text. A MSG line
                    ' with any other code is ignored.
                    If ArrReadFullX(1) = "WAN" Then mWarningMsg = ShowLangMSG(ArrReadFullX(1), ArrReadFullX)
                    If ArrReadFullX(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(ArrReadFullX(1), ArrReadFullX)
                    If ArrReadFullX(1) = "ERR" Then mErrorMsg = ShowLangMSG(ArrReadFullX(1), ArrReadFullX)
                End If
                s = sr.ReadLine()
                ' Trim of Nothing gives an empty string, so the loop stops at the end of the file
                ' or at the first blank line, whichever comes first. Lines after a blank line are
                ' never read.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Does the same work as SetLanguage but for the full-HD layout: it reads the form name plus
    ''' "FHD.ns" and targets TabControlFHD. It does not clear combos or read MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim xNameFile As String
        xNameFile = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If (Not System.IO.File.Exists(xNameFile)) Then
            Exit Sub
        End If
        Using sr = File.OpenText(xNameFile)
            Dim s As String = sr.ReadLine()
            Dim xReadFull As String
            Dim ArrReadFullX() As String
            Do While Not (s Is Nothing)
                ArrReadFullX = Split(s, ",", -1, CompareMethod.Binary)
                xReadFull = Trim(ArrReadFullX(0))
                If xReadFull = "LAB" Or xReadFull = "BTN" Or xReadFull = "CHB" Or xReadFull = "TOT" _
                Or xReadFull = "GRB" Or xReadFull = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, ArrReadFullX)
                End If
                If xReadFull = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, ArrReadFullX)
                End If
                If xReadFull = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, ArrReadFullX)
                End If
                If xReadFull = "FRM" Then
                    ShowLangForm(Me, ArrReadFullX)
                End If
                If xReadFull = "TST" Or xReadFull = "TSP" Then
                    ShowLangToolStrip(Me, ArrReadFullX)
                End If
                s = sr.ReadLine()
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
        ' These captions are set after the file is read, so they override anything the file gave
        ' these labels and chart titles. Any language other than "TH" gets English.
        If myLanguage = "TH" Then
            LbCountdocno.Text = "จำนวนใบเพิ่มหนี้จากเจ้าหนี้ประจำปี"
            LbTotalall.Text = "ยอดเงินใบเพิ่มหนี้จากเจ้าหนี้ประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
            ChartMonthlycount.Titles(0).Text = "สรุปจำนวนใบเพิ่มหนี้จากเจ้าหนี้ประจำปี"
            ChartMonthlyamount.Titles(0).Text = "สรุปยอดเงินใบเพิ่มหนี้จากเจ้าหนี้ประจำปี"
        Else
            LbCountdocno.Text = "Annual number of debit notes from creditors"
            LbTotalall.Text = "Annual total amount of debit notes from creditors"
            LbYear.Text = "Yearly Data"
            ChartMonthlycount.Titles(0).Text = "Yearly Summary of Debit Notes Issued by Creditors"
            ChartMonthlyamount.Titles(0).Text = "Yearly Summary of Debit Note Amounts from Creditors"
        End If
    End Sub
    ''' <summary>
    ''' Opens a connection of the kind set by myDatabasetype: 0 is OleDb, 1 is SQL Server, 2 is
    ''' MySQL. Any other value leaves myConn and myCmd as they were.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim strSql As String = ""
        Dim xParaName As String
        xParaName = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" placeholders by position rather than by name, so the two
            ' AddWithValue calls below must stay in Usercode, Formname order.
            If myDatabasetype = 0 Then
                strSql = "Select * From Permission Where Usercode=? "
                strSql = strSql & "And Formname=?"
            Else
                strSql = "Select * From Permission Where Usercode=@Usercode "
                strSql = strSql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", xParaName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. When no row exists, all three permissions keep
            ' their previous values and the toolbar is left unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Only the exact value "N", compared in upper case, revokes a right. Any other
                ' value leaves the control enabled.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is posted to the message queue rather than called directly, so the
                    ' form closes after the current handler finishes.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by simulating Tab and Shift+Tab. The
    ''' function keys mirror the toolbar buttons.
    ''' </summary>
    Private Sub Frm_repapadd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.SendWait("{Tab}")
        End If
        If (e.KeyCode = Keys.Down) Then
            SendKeys.SendWait("{Tab}")
        End If
        If (e.KeyCode = Keys.Up) Then
            SendKeys.SendWait("+{Tab}")
        End If
        If (e.KeyCode = Keys.F4) Then
            ClearText()
        End If
        If (e.KeyCode = Keys.F5) Then
            ' Checking Enabled makes the shortcuts obey the rights that CleckPermission turned
            ' off.
            If ToolStripPrint.Enabled Then PrintData("P")
        End If
        If (e.KeyCode = Keys.F6) Then
            If ToolStripDesign.Enabled Then PrintData("D")
        End If
        If (e.KeyCode = Keys.F9) Then
            Me.Close()
        End If
        If (e.KeyCode = Keys.F12) Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Passes the form name through the shared myFormParameterStrA to the language editor. The
        ' dialog is placed at the stored screen position or centred, depending on myFormSize.
        If e.Control And e.KeyCode = Keys.L Then
            If (myVersion <> "SS") Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_repapadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the key press that KeyDown already turned into a Tab does
        ' nothing else.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to date-range mode: both dates are set to today, the code-range text is
    ''' emptied, and every other filter control is hidden.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbApcodeBegin.Visible = False
        TxtMultibegin.Visible = False
        BtnMultiBegincode.Visible = False
        LbApcodeEnd.Visible = False
        TxtMultiend.Visible = False
        BtnMultiEndcode.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        ComboTaxtype.Visible = False
        LbBuytype.Visible = False
        ComboBuytype.Visible = False
        LbLocationmain.Visible = False
        ComboLocationmain.Visible = False
        BtnRefreshLocation.Visible = False
        ' The combos may still be empty, so the first item is selected only when one exists.
        If (ComboBuytype.Items.Count > 0) Then ComboBuytype.SelectedIndex = 0
        If (ComboTaxtype.Items.Count > 0) Then ComboTaxtype.SelectedIndex = 0
        SetLocationcode()
        ProgressBar.Value = 0
        TxtBeginday.Focus()
    End Sub
    ''' <summary>
    ''' Both charts get the same treatment: each series is renamed after a month in the current
    ''' language and given one point whose argument is that month's label. For example, series index
    ''' 2 becomes "Mar" (or its Thai label) with a single "Mar" point.
    ''' </summary>
    Private Sub ClearChart()
        Dim MonthsList As String()
        If myLanguage = "TH" Then
            MonthsList = New String(11) {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            MonthsList = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If
        ' กำหนดชื่อซีรีส์ตามลำดับเดือน
        For i As Integer = 0 To ChartMonthlycount.Series.Count - 1
            Dim series As Series = ChartMonthlycount.Series(i)
            If i < MonthsList.Length Then
                series.Name = MonthsList(i)
            Else
                ' Series past the twelfth get this placeholder name.
                series.Name = "Unnamed"
            End If
            series.Points.Clear() ' ล้างข้อมูลเดิม
            Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(MonthsList(i))
            series.Points.Add(newPoint)
        Next
        ' กำหนดชื่อซีรีส์ตามลำดับเดือน
        For i As Integer = 0 To ChartMonthlyamount.Series.Count - 1
            ' Repeats the loop above for the amount chart, so both charts keep matching month
            ' names.
            Dim series As Series = ChartMonthlyamount.Series(i)
            If i < MonthsList.Length Then
                series.Name = MonthsList(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear() ' ล้างข้อมูลเดิม
            Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(MonthsList(i))
            series.Points.Add(newPoint)
        Next
    End Sub
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
