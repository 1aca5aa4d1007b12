' Prepares a goods-receive report form when it opens, and handles its keyboard shortcuts and
' toolbar buttons. Loading runs in a fixed order: controls get language text from a
' comma-separated .ns file, the user's permission row for this form is read, the layout is sized
' for ORG or FHD mode, and the filter controls are reset, which also fills the location list from
' the database. Each database step builds a new connection and command for the provider chosen by
' myDatabasetype and stores them in the shared myConn and myCmd. The location list writes entries
' as "code = description", and GetLocationcode parses that text back into the code.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetLanguage runs before CleckPermission so that mErrorMsg already holds the translated
    ''' prefix if the permission query fails. mFormtext is read only after the language file has
    ''' been applied.
    ''' </summary>
    Private Sub Frm_reprecv_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
        If myVersion = "SS" Then RadioButton13.Visible = False
    End Sub
    ''' <summary>
    ''' Only the size modes ORG and FHD are handled, and any other myFormSize value leaves the
    ''' designer size. Only FHD shows the second tab control, loads its extra language file and
    ''' resets the charts.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 498)
            GroupBoxConditionhead.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)
            ' A year below 2500 is shifted up by 543, and a year of 2500 or more is used as is, so
            ' it is not shifted twice. For example, 2024 becomes 2567.
            If System.DateTime.Now.Year < 2500 Then
                TxtRecvyear.Text = System.DateTime.Now.Year + 543
            Else
                TxtRecvyear.Text = System.DateTime.Now.Year
            End If
            Call SetLanguageFHD()
            Call ClearChart()
        End If

    End Sub
    ''' <summary>
    ''' Reads the form's language file line by line. Each line is split on commas, and its first
    ''' field is a control kind code that picks the helper which applies the remaining fields. If
    ''' the file does not exist, the method returns at once and the controls keep their designer
    ''' text.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFilename As String, strTmp As String, strDatas() As String
        Dim stCtlText As String
        ' The file is found by the form's Name under the Language folder beside the executable, so
        ' a renamed form no longer finds its file.
        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(mFilename) = False Then Exit Sub
        Using objReader As StreamReader = File.OpenText(mFilename)
            With objReader

                ' Both combos are emptied before any CMB line is applied. ClearText later selects
                ' index 0 in both, so by then they need at least one item.
                ComboTaxtype.Items.Clear() ''สำหรับ ชื่อ Dropdown list On Form Load
                ComboBuytype.Items.Clear() ''สำหรับ ชื่อ Dropdown list On Form Load
                strTmp = .ReadLine()

                Do Until strTmp Is Nothing
                    strDatas = Split(strTmp, ",")
                    stCtlText = Trim(strDatas(0)) ''get Text Label or Button or CheckBox or Tap or Groupbox
                    If stCtlText = "LAB" Or stCtlText = "BTN" Or stCtlText = "CHB" Or stCtlText = "TOT" Or stCtlText = "GRB" Or stCtlText = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, strDatas)
                    End If
                    If stCtlText = "RBT" Then
                        Call ShowLangRadio(Me, TabControl, strDatas)
                    End If
                    If stCtlText = "CMB" Then
                        Call ShowLangCombo(Me, TabControl, strDatas)
                    End If
                    If stCtlText = "FRM" Then
                        Call ShowLangForm(Me, strDatas)
                    End If
                    If stCtlText = "TST" Or stCtlText = "TSP" Then
                        Call ShowLangToolStrip(Me, strDatas)
                    End If
                    ' MSG lines do not touch controls. The second field picks which shared message
                    ' string receives the text, and keys other than these eight are ignored. These
                    ' strings are used later, for example mErrorMsg as the prefix of database
                    ' error boxes.
                    If stCtlText = "MSG" Then
                        If strDatas(1) = "ADD" Then mAddMsg = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "EDT" Then mEditMsg = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "DUP" Then mDupMsg = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strDatas(1), strDatas)
                        If strDatas(1) = "ERR" Then mErrorMsg = ShowLangMSG(strDatas(1), strDatas)
                    End If

                    strTmp = .ReadLine()
                    ' This test runs after the next line is read. A blank line ends reading early,
                    ' and at end of file Trim turns Nothing into an empty string, so this test
                    ' also ends the loop.
                    If Trim(strTmp).Length = 0 Then
                        Exit Do
                    End If
                Loop
                .Close()
            End With
        End Using
    End Sub
    ''' <summary>
    ''' Reads a file in the same format as SetLanguage, but with an FHD suffix on the name. Lookups
    ''' go through TabControlFHD, and MSG lines are ignored. When the file exists, three summary
    ''' labels and two chart titles are then set from hard-coded Thai or English text, overriding
    ''' anything the file set, and each chart needs at least one title.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mFilename As String, strTmp As String, strDatas() As String
        Dim stCtlText As String
        Dim Rowcount As Integer
        Rowcount = 0
        strTmp = ""

        mFilename = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If File.Exists(mFilename) = False Then Exit Sub
        Using objReader As StreamReader = File.OpenText(mFilename)
            With objReader

                strTmp = .ReadLine()

                Do Until strTmp Is Nothing
                    strDatas = Split(strTmp, ",")
                    stCtlText = Trim(strDatas(0)) ''get Text Label or Button or CheckBox or Tap or Groupbox
                    If stCtlText = "LAB" Or stCtlText = "BTN" Or stCtlText = "CHB" Or stCtlText = "TOT" Or stCtlText = "GRB" Or stCtlText = "TAB" Then
                        Call ShowLangText(Me, TabControlFHD, ToolTip, strDatas)
                    End If
                    If stCtlText = "RBT" Then
                        Call ShowLangRadio(Me, TabControlFHD, strDatas)
                    End If
                    If stCtlText = "CMB" Then
                        Call ShowLangCombo(Me, TabControlFHD, strDatas)
                    End If
                    If stCtlText = "FRM" Then
                        Call ShowLangForm(Me, strDatas)
                    End If
                    If stCtlText = "TST" Or stCtlText = "TSP" Then
                        Call ShowLangToolStrip(Me, strDatas)
                    End If
                    strTmp = .ReadLine()
                    If Trim(strTmp).Length = 0 Then
                        Exit Do
                    End If
                Loop
                .Close()
            End With
        End Using
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดเงินรับสินค้าประจำปี"
            LbTotalcancel.Text = "ยอดเงินยกเลิกการรับสินค้า"
            LbRecvyear.Text = "ข้อมูลประจำปี"
            DirectCast(ChartTax.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปยอดเงินรับสินค้าตามภาษีประจำปี"
            DirectCast(ChartMonthlyrecv.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปยอดเงินรับสินค้าประจำปี"
        Else
            LbGrandtotal.Text = "Annual Receive"
            LbTotalcancel.Text = "Receive Cancellation"
            LbRecvyear.Text = "Yearly Data"
            DirectCast(ChartTax.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual Summary of Goods Received by Tax Type"
            DirectCast(ChartMonthlyrecv.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual Summary of Goods Received Amount"
        End If
    End Sub
    ''' <summary>
    ''' Loads the current user's permission row for this form. If no row is found, both toolbar
    ''' buttons stay enabled and the form stays open. An N disables printing or design, and an N in
    ''' Canopen closes the form.
    ''' </summary>
    Private Sub CleckPermission()

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value keeps whatever myConn and
        ' myCmd already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim Str As String = "", mForm As String
        Dim mydr As OleDbDataReader
        Dim mySqlServerdr As SqlDataReader
        Dim myMySqldr As MySqlDataReader
        Dim objExceptError As Exception
        mForm = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional "?" markers, so its parameters are matched by the order they
            ' are added: Usercode first, then Formname. The other providers match them by their @
            ' names.
            Str = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            Str &= "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                Dim prmUsercode As Object = .CreateParameter()
                prmUsercode.ParameterName = "@Usercode"
                prmUsercode.Value = "" & myUserCode
                ' Concatenating with "" turns a Nothing user code into an empty string.
                .Parameters.Add(prmUsercode)
                Dim prmFormname As Object = .CreateParameter()
                prmFormname.ParameterName = "@Formname"
                prmFormname.Value = mForm
                .Parameters.Add(prmFormname)
                mySqldr = .ExecuteReader()
            End With
            ' Only the first row is read, so if several rows match, the rest are ignored.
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
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke posts the close to the form's message queue, so it runs after
                    ' the Load handler has returned rather than in the middle of it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The message begins with mErrorMsg, which is filled only if the language file has an
            ' MSG line with the ERR key.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close() '' ปิดกรณี error
        End Try

    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns the filter panel to its default state. Only the day-range pickers are shown, both
    ''' set to today, and the other filter inputs are hidden and cleared. It also reloads the
    ''' location list, so it queries the database each time it runs, including from F4 and the Clear
    ''' button.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        TxtBeginday.DateTime = System.DateTime.Now
        TxtEndday.DateTime = System.DateTime.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ComboTaxtype.Visible = False
        ComboTaxtype.SelectedIndex = 0
        ComboBuytype.Visible = False
        ComboBuytype.SelectedIndex = 0
        ProgressBar.Value = 0
        Call SetLocationcode()
        RadioButton1.Checked = True
    End Sub
    ''' <summary>
    ''' Resets each chart to a single labeled point per series in the current language. Each tax
    ''' series is named by its position from the two tax labels and gets one point with that label
    ''' as its argument and no values. Each monthly series gets a month abbreviation the same way,
    ''' the first series getting January.
    ''' </summary>
    Private Sub ClearChart()
        Dim arrMonth() As String, arrXValue() As String
        Dim seriesIndex As Integer
        Dim sPointTax As SeriesPoint
        Dim seriesIndexM As Integer
        Dim monthlySeriesPoint As SeriesPoint

        If myLanguage = "TH" Then
            arrXValue = {"ไม่คิดภาษี", "คิดภาษี"}
        Else
            arrXValue = {"NoVat", "Vat"}
        End If
        '----------------------------------------------------------------------- สำหรับ Tax chart
        For seriesIndex = 0 To ChartTax.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTax.Series(seriesIndex)
            If seriesIndex < arrXValue.Length Then
                series.Name = arrXValue(seriesIndex)
            Else
                series.Name = "Unnamed"
            End If
            ' Clearing first stops repeated calls from piling up points.
            series.Points.Clear() ' Clear existing points
            sPointTax = New SeriesPoint(arrXValue(seriesIndex))
            series.Points.Add(sPointTax)

        Next seriesIndex
        '---------------------------------------------------- สำหรับ Monthly chart
        If myLanguage = "TH" Then
            arrMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            arrMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        ' Series are paired with names by position: index 0 takes the first month, index 1 the
        ' second, and so on.
        For seriesIndexM = 0 To ChartMonthlyrecv.Series.Count - 1
            Dim seriesM As DevExpress.XtraCharts.Series = ChartMonthlyrecv.Series(seriesIndexM)
            If seriesIndexM < arrMonth.Length Then
                seriesM.Name = arrMonth(seriesIndexM)
            Else
                seriesM.Name = "Unnamed"
            End If
            seriesM.Points.Clear() ' Clear existing points
            monthlySeriesPoint = New SeriesPoint(arrMonth(seriesIndexM))
            seriesM.Points.Add(monthlySeriesPoint)
        Next seriesIndexM
    End Sub
    Private Sub BtnRefreshLocation_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshLocation.Click
        Call SetLocationcode()
    End Sub
    ''' <summary>
    ''' Fills the location combo. Users with myWorkBranch "N" see ALL followed by every Locationcode
    ''' row in code order. Everyone else sees only their own branch, built from myLocationcode and
    ''' myBranchName without reading any rows.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim Str As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' This second block replaces the connection made just above with another new one of the
        ' same provider, while myCmd from the first block is kept.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myoledr As OleDbDataReader
        Dim mySqlServerdr As SqlDataReader
        Dim myMySqldr As MySqlDataReader
        Dim objExceptError As Exception
        Try
            ' The wait cursor is restored in Finally whether the query succeeds or fails.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Str = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ComboLocationmain.Items.Clear()
            If myWorkBranch = "N" Then
                ComboLocationmain.Items.Add("ALL")
                Do While mySqldr.Read
                    ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                Loop
                mySqldr.Close()
                myConn.Close()
                ' Index 0 is ALL, so the default choice is every location.
                If ComboLocationmain.Items.Count > 0 Then
                    ComboLocationmain.SelectedIndex = 0
                End If
            Else
                ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                ComboLocationmain.SelectedIndex = 0
                mySqldr.Close()
                myConn.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close() '' ปิดกรณี error
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the code part of the location text by scanning from the right for "=" and keeping
    ''' what comes before it, minus the one separating space. The loop does not stop at a match, so
    ''' the leftmost "=" wins. For "A01 = Main" the "=" is at position 5, so Mid takes 3 characters
    ''' and returns "A01". "ALL" has no "=" and gives an empty string.
    ''' </summary>
    Function GetLocationcode() As String
        Dim sPos As Integer = 0
        GetLocationcode = ""
        For sPos = (ComboLocationmain.Text.Length - 1) To 1 Step -1
            If Mid(ComboLocationmain.Text, sPos, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationmain.Text, 1, (sPos - 2))
            End If
        Next
    End Function
    ''' <summary>
    ''' Enter and the Down arrow move focus to the next control, and Up moves it back, by sending
    ''' Tab or Shift+Tab. The function keys mirror the toolbar: F4 clears, F5 calls PrintData with
    ''' P, F6 calls it with D, and F9 closes.
    ''' </summary>
    Private Sub Frm_reprecv_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim newFrm As Frm_language
        If e.KeyCode = Keys.Enter Then '' กด Enter
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then '' กดลูกศรลง
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then ''กดลูกศรขึ้น
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then '' ปุ่ม F4
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then '' สั่งพิมพ์
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then '' ออกแบบรายงาน
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then '' ปิด Form
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then  '' ปุ่ม Ctrl + L ปรับเปลี่ยนภาษา
            ' Outside the SS version, Ctrl+L opens the language dialog for this form, passing the
            ' form's name through the shared myFormParameterStrA. The dialog is placed at the
            ' stored screen point in ORG mode or centered in FHD mode, shown modally, and disposed
            ' once closed.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                newFrm = New Frm_language
                If myFormSize = "ORG" Then
                    newFrm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    newFrm.StartPosition = FormStartPosition.CenterScreen
                End If
                newFrm.ShowDialog()
                newFrm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_reprecv_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled so that, after KeyDown has turned Enter into a
        ' Tab, the focused control does not also receive the carriage return.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The Print and Design toolbar buttons pass the same mode letters as F5 and F6.
    ''' </summary>
    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
End Class
