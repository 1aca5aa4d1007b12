' The partial form class loads localized captions from comma-separated language files in the
' Language folder beside the executable, checks the current user's rights in a Permission table,
' and maps keys and toolbar buttons to clearing, printing, designing and closing. SetLanguage and
' SetLanguageFHD read their files line by line and pass each line to shared helpers chosen by the
' line's first field. SetLanguage also stores message prefixes in mWarningMsg, mNotFoundMsg and
' mErrorMsg. CleckPermission prefixes its error dialog with mErrorMsg, so that text is whatever a
' language load set before it ran. ClearText resets the criteria panel to the date-range layout,
' and ClearChart renames each series of the two monthly charts and leaves it holding one point.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns, where each line is a control tag followed by
    ''' comma-separated values. The three combo boxes are emptied first, so calling this again does
    ''' not keep items from an earlier load.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strline As String
        Dim strAry() As String
        Dim strControlName As String

        ' With no file the controls keep their designer text and the message prefixes stay as they
        ' were.
        If Not System.IO.File.Exists(Application.StartupPath & "\Language\" & Me.Name & ".ns") Then
            Exit Sub
        End If

        Using filereader As System.IO.StreamReader = System.IO.File.OpenText(Application.StartupPath & "\Language\" & Me.Name & ".ns")
            strline = filereader.ReadLine()
            Me.ComboTaxtype.Items.Clear()
            Me.ComboSaletype.Items.Clear()
            Me.ComboLocationmain.Items.Clear()

            Do Until strline Is Nothing
                strAry = Split(strline, ",")
                ' The tag is trimmed, so " LAB " matches "LAB".
                strControlName = Trim(strAry(0)) 'ระบุคอนโทรล

                ' All six text-style tags go to the same helper, together with the tab control and
                ' tooltip that it may need.
                If strControlName = "LAB" Or strControlName = "BTN" Or _
                    strControlName = "CHB" Or strControlName = "TOT" Or _
                    strControlName = "GRB" Or strControlName = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, strAry)
                End If
                If strControlName = "RBT" Then ShowLangRadio(Me, Me.TabControl, strAry)
                If strControlName = "CMB" Then ShowLangCombo(Me, Me.TabControl, strAry)
                If strControlName = "FRM" Then ShowLangForm(Me, strAry)
                If strControlName = "TST" Or strControlName = "TSP" Then ShowLangToolStrip(Me, strAry)
                If strControlName = "MSG" Then
                    ' MSG lines must have a second field naming the message kind; only WAN, NFD
                    ' and ERR are stored, and other kinds are ignored.
                    If strAry(1) = "WAN" Then mWarningMsg = ShowLangMSG(strAry(1), strAry)
                    If strAry(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strAry(1), strAry)
                    If strAry(1) = "ERR" Then mErrorMsg = ShowLangMSG(strAry(1), strAry)
                End If
                strline = filereader.ReadLine()
                ' Reading stops at the first blank or whitespace-only line. At end of file
                ' ReadLine returns Nothing, and VB's Trim turns that into "", so the loop also
                ' leaves here.
                If Trim(strline).Length = 0 Then Exit Do
            Loop
            filereader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same line format from Language\&lt;form name&gt;FHD.ns, but targets TabControlFHD,
    ''' does not clear the combo boxes and ignores MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim strline As String
        Dim strAry() As String
        Dim strControlName As String
        Dim mRb As Integer = 0
        Dim mLang As String = ""
        mLang = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        ' Because this exits early, a missing FHD file also skips the annual captions set below.
        If Not System.IO.File.Exists(mLang) Then
            Exit Sub
        End If

        Using filereader As System.IO.StreamReader = System.IO.File.OpenText(mLang)
            strline = filereader.ReadLine()
            Do Until strline Is Nothing
                strAry = Split(strline, ",")
                strControlName = Trim(strAry(0)) 'ระบุคอนโทรล

                If strControlName = "LAB" Or strControlName = "BTN" Or _
                    strControlName = "CHB" Or strControlName = "TOT" Or _
                    strControlName = "GRB" Or strControlName = "TAB" Then
                    ShowLangText(Me, Me.TabControlFHD, Me.ToolTip, strAry)
                End If
                If strControlName = "RBT" Then ShowLangRadio(Me, Me.TabControlFHD, strAry)
                If strControlName = "CMB" Then ShowLangCombo(Me, Me.TabControlFHD, strAry)
                If strControlName = "FRM" Then ShowLangForm(Me, strAry)
                If strControlName = "TST" Or strControlName = "TSP" Then ShowLangToolStrip(Me, strAry)
                strline = filereader.ReadLine()
                If Trim(strline).Length = 0 Then Exit Do
            Loop
            filereader.Close()
        End Using
        ' These captions are set after the file loop, so they replace any file entries for the
        ' same controls. Any myLanguage value other than "TH" gives English.
        If myLanguage = "TH" Then
            LbCountdocno.Text = "จำนวนใบลดหนี้ประจำปี"
            LbTotalall.Text = "ยอดเงินใบลดหนี้ประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"

            ' Titles(0) requires each chart to already have at least one title.
            ChartMonthlycount.Titles(0).Text = "สรุปจำนวนใบลดหนี้ประจำปี"
            ChartMonthlyamount.Titles(0).Text = "สรุปยอดเงินใบลดหนี้ประจำปี"
        Else
            LbCountdocno.Text = "Annual Credit Note Count"
            LbTotalall.Text = "Total Annual Credit Note Amount"
            LbYear.Text = "Yearly Data"

            ChartMonthlycount.Titles(0).Text = "Annual Credit Note Count Summary"
            ChartMonthlyamount.Titles(0).Text = "Annual Credit Note Amount Summary"
        End If
    End Sub

    Private Sub CleckPermission()
        ' Values 0, 1 and 2 select OleDb, SQL Server and MySQL. Any other value leaves the
        ' previous myConn and myCmd in place.
        Select Case myDatabasetype
            Case = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim strSelectCommand As String = ""
        Dim strFormName As String = Me.Name

        Try
            With myConn
                ' An open connection is closed first, because its connection string can only be
                ' changed while it is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSelectCommand = "Select * From Permission Where Usercode=@Usercode "
            strSelectCommand = strSelectCommand & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSelectCommand
                .Connection = myConn
                ' OleDb binds parameters by position rather than by name, so these two must be
                ' added in the same order as they appear in the SQL.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", strFormName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. With no row, the m* permission fields keep
            ' their earlier values and the toolbar stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' After upper-casing, only "N" denies a right; "n" also denies, while empty or any
                ' other value allows it.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is queued with BeginInvoke instead of called directly, so it runs
                ' after the current call returns; this needs the form's window handle to exist.
                If mCanopen = "N" Then myConn.Close() : Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab. F4, F5,
    ''' F6, F9 and F12 clear, print, design, close and switch mode. Ctrl+L opens the language
    ''' editor.
    ''' </summary>
    Private Sub Frm_reparreduce_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then ClearText()
            If e.KeyCode = Keys.F5 Then PrintData("P")
            If e.KeyCode = Keys.F6 Then PrintData("D")
            If e.KeyCode = Keys.F9 Then Me.Close()
            If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
            ' Here = is evaluated before And, so this tests e.Control together with the result of
            ' KeyCode = L.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    ' The editor receives the form name through myFormParameterStrA. Inside this
                    ' block the local myLanguage hides the outer myLanguage string.
                    myFormParameterStrA = Me.Name
                    Dim myLanguage As New Frm_language
                    ' ORG places the dialog at myScreenX and myScreenY, FHD centres it, and any
                    ' other size uses the dialog's default position.
                    If myFormSize = "ORG" Then myLanguage.Location = New System.Drawing.Point(myScreenX, myScreenY)
                    If myFormSize = "FHD" Then myLanguage.StartPosition = FormStartPosition.CenterScreen
                    myLanguage.ShowDialog()
                    myLanguage.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_reparreduce_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it is not passed on after KeyDown has already
        ' turned the key into a Tab.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns to date-range mode: RadioButton1 is selected, both dates become today, and the
    ''' code-range, tax, sale and location controls are hidden and emptied.
    ''' </summary>
    Private Sub ClearText()
        Me.RadioButton1.Checked = True

        Me.TxtBeginday.DateTime = Date.Now
        Me.TxtEndday.DateTime = Date.Now
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""

        Me.LbBeginday.Visible = True
        Me.TxtBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.TxtEndday.Visible = True

        Me.LbArcodeBegin.Visible = False
        Me.TxtMultibegin.Visible = False
        Me.BtnMultiBegincode.Visible = False
        Me.LbArcodeEnd.Visible = False
        Me.TxtMultiend.Visible = False
        Me.BtnMultiEndcode.Visible = False
        Me.LbUsercodeBegin.Visible = False
        Me.LbUsercodeEnd.Visible = False
        Me.LbTaxtype.Visible = False
        Me.ComboTaxtype.Visible = False
        Me.LbSaletype.Visible = False
        Me.ComboSaletype.Visible = False
        Me.LbLocationmain.Visible = False
        Me.ComboLocationmain.Visible = False
        Me.BtnRefreshLocation.Visible = False

        ' The first item is selected only when a list has items, because SelectedIndex 0 on an
        ' empty list would be out of range.
        If Me.ComboSaletype.Items.Count > 0 Then Me.ComboSaletype.SelectedIndex = 0
        If Me.ComboTaxtype.Items.Count > 0 Then Me.ComboTaxtype.SelectedIndex = 0
        ' The location list is reloaded before focus moves to the begin date.
        SetLocationcode()
        Me.TxtBeginday.Focus()

    End Sub

    Private Sub ClearChart()
        ' ตั้งชื่อเดือน
        Dim monthNames() As String
        If myLanguage = "TH" Then
            monthNames = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", _
                  "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            monthNames = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        ' ลูปผ่าน Series ทั้งหมด
        For i As Integer = 0 To ChartMonthlycount.Series.Count - 1
            ' Series are matched to months by index: series 0 gets "Jan" (or "ม.ค") and series 11
            ' gets "Dec". Each one is left with a single point whose argument is that month name
            ' and which has no values.
            Dim chartSeries As Series = ChartMonthlycount.Series(i)

            ' ตรวจสอบ index ของ monthNames เพื่อตรวจสอบว่าไม่เกินขนาดของอาร์เรย์
            If i < monthNames.Length Then
                chartSeries.Name = monthNames(i)
            Else
                chartSeries.Name = "Unnamed" ' หรือตั้งชื่อเริ่มต้นอื่น ๆ
            End If

            ' ล้างข้อมูลใน Series
            chartSeries.Points.Clear()

            ' สร้าง SeriesPoint ใหม่
            Dim newPoint As New SeriesPoint(monthNames(i))

            ' เพิ่ม SeriesPoint ใหม่ใน Series
            chartSeries.Points.Add(newPoint)
        Next
        ' The amount chart is reset in the same way, so its months line up with the count chart's.
        For i As Integer = 0 To ChartMonthlyamount.Series.Count - 1
            Dim chartSeries As Series = ChartMonthlyamount.Series(i)

            ' ตรวจสอบ index ของ monthNames เพื่อตรวจสอบว่าไม่เกินขนาดของอาร์เรย์
            If i < monthNames.Length Then
                chartSeries.Name = monthNames(i)
            Else
                chartSeries.Name = "Unnamed" ' หรือตั้งชื่อเริ่มต้นอื่น ๆ
            End If

            ' ล้างข้อมูลใน Series
            chartSeries.Points.Clear()

            ' สร้าง SeriesPoint ใหม่
            Dim newPoint As New SeriesPoint(monthNames(i))

            ' เพิ่ม SeriesPoint ใหม่ใน Series
            chartSeries.Points.Add(newPoint)
        Next
    End Sub
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar buttons pass the same "P" and "D" codes that F5 and F6 use.
    ''' </summary>
    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
