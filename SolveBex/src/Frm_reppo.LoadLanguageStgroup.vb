Imports Stimulsoft.Report
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reppo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load runs its steps in a fixed order. The language file is applied first, and only then is
    ''' Me.Text stored in mFormtext, so mFormtext holds the title as it stands after SetLanguage.
    ''' The permission check comes before the layout and the reset. A close it requests is deferred,
    ''' so Formsizemode and ClearText still run.
    ''' </summary>
    Private Sub Frm_reppo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub
    Private Sub Formsizemode()
        ' Only "ORG" and "FHD" change the layout. Any other value keeps the designer's size, and
        ' only FHD loads the FHD language file and resets the charts.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New System.Drawing.Point(6, 498)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        ElseIf myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New System.Drawing.Point(6, 768)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 756)
            ' The year box takes a Buddhist-era value. In 2024 the current Gregorian year gets 543
            ' added and shows 2567. A year already at 2500 or above is used as it stands.
            If DateTime.Now.Year < 2500 Then
                TxtPoyear.Text = DateTime.Now.Year + 543
            Else
                TxtPoyear.Text = DateTime.Now.Year
            End If
            Call SetLanguageFHD()
            Call ClearChart()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim mLine As String
        Dim mFilename As String = ""

        ' The file is looked up as Language\<form name>.ns under the program folder. If it is
        ' missing, the designer texts and the current message strings stay unchanged.
        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFilename) = False Then
            Exit Sub
        End If

        Using MyReader As StreamReader = System.IO.File.OpenText(mFilename)
            ' Both combo lists are emptied before any line of the file is applied.
            ComboTaxtype.Items.Clear()
            ComboBuytype.Items.Clear()
            mLine = MyReader.ReadLine()
            While Not mLine Is Nothing
                Dim a() As String
                Dim mType As String

                ' Each line is split on commas. The trimmed first field is a type tag that picks
                ' the handler, and lines with an unknown tag are skipped.
                a = Split(mLine, ",")
                mType = Trim(a(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, a)
                End If
                If mType = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, a)
                End If
                If mType = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, a)
                End If
                If mType = "FRM" Then
                    Call ShowLangForm(Me, a)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    Call ShowLangToolStrip(Me, a)
                End If
                ' For a MSG line the second field, compared without trimming, chooses which
                ' message string is replaced. For example, a line starting "MSG,NFD" sets
                ' mNotFoundMsg.
                If mType = "MSG" Then
                    If a(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(a(1), a)
                    End If
                    If a(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(a(1), a)
                    End If
                End If
                mLine = MyReader.ReadLine()
                ' Trim turns Nothing into an empty string, so this check ends the loop at the end
                ' of the file. It also ends it at the first blank line, and no line after a blank
                ' line is ever applied.
                If Trim(mLine).Length = 0 Then
                    Exit While
                End If

            End While
            MyReader.Close()
        End Using
    End Sub
    Private Sub SetLanguageFHD()
        Dim mLinecount As Integer = 0
        Dim mLine As String = ""
        ' The FHD file name adds "FHD" before the extension, and its text goes to controls under
        ' TabControlFHD. No MSG lines are read here, so messages come only from the plain .ns
        ' file.
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If System.IO.File.Exists(mFilename) = False Then
            Exit Sub
        End If
        Using MyReader As StreamReader = System.IO.File.OpenText(mFilename)
            mLine = MyReader.ReadLine()
            While Not mLine Is Nothing
                Dim a() As String
                a = Split(mLine, ",")
                Dim mType As String = Trim(a(0))
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, a)
                End If
                If mType = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, a)
                End If
                If mType = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, a)
                End If
                If mType = "FRM" Then
                    Call ShowLangForm(Me, a)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    Call ShowLangToolStrip(Me, a)
                End If
                mLine = MyReader.ReadLine()
                If Trim(mLine).Length = 0 Then
                    Exit While
                End If
            End While
            MyReader.Close()
        End Using
        ' These labels and chart titles are set after the file is read, so they replace any text
        ' the file gave the same controls. Titles(0) requires each chart to have at least one
        ' title.
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดใบสั่งซื้อประจำปี"
            LbCashbuy.Text = "ยอดใบสั่งซื้อเงินสด"
            LbCreditbuy.Text = "ยอดใบสั่งซื้อเงินเชื่อ"
            LbOtherbuy.Text = "ยอดใบสั่งซื้ออื่นๆ"
            LbPoyear.Text = "ข้อมูลประจำปี"

            ChartTotalpo.Titles(0).Text = "สรุปยอดใบสั่งซื้อประจำปี"
            ChartTopsupplier.Titles(0).Text = "สรุป 5 อันดับผู้จำหน่ายที่มียอดสั่งซื้อสูงสุด"
        Else
            LbGrandtotal.Text = "Annual purchase amount"
            LbCashbuy.Text = "Cash"
            LbCreditbuy.Text = "Credit"
            LbOtherbuy.Text = "Other"
            LbPoyear.Text = "Yearly Data"

            ChartTotalpo.Titles(0).Text = "Annual purchase order summary"
            ChartTopsupplier.Titles(0).Text = "Top 5 Suppliers by Purchase Order Value"
        End If
    End Sub
    Private Sub CleckPermission()
        ' Values other than 0, 1 or 2 keep the connection and command objects already held in the
        ' shared fields.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        Dim strSQL As String = ""
        Dim mform As String = Me.Name

        Try

            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Dim mUserParam As String = "@Usercode"
            Dim mFormParam As String = "@Formname"
            ' OleDb binds "?" placeholders by position, not by name. The user parameter must
            ' therefore be added before the form parameter, matching their order in the SQL.
            ' SqlClient and MySQL match the "@" names instead.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            strSQL = "Select * From Permission Where Usercode=" & mUserParam & " "
            strSQL = strSQL & "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                Dim mUserParameter As Object = .CreateParameter()
                mUserParameter.ParameterName = "@Usercode"
                ' If(x, "") sends an empty string when the value is Nothing.
                mUserParameter.Value = If(myUserCode, "")
                .Parameters.Add(mUserParameter)
                Dim mFormParameter As Object = .CreateParameter()
                mFormParameter.ParameterName = "@Formname"
                mFormParameter.Value = If(mform, "")
                .Parameters.Add(mFormParameter)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' With no Permission row for this user and form, nothing is disabled. The flags are
            ' upper-cased, so only "N" or "n" removes a right, and any other value leaves it
            ' enabled.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr("Canopen").ToString.ToUpper
                mCanprint = mySqldr("Canprint").ToString.ToUpper
                mCandesign = mySqldr("Candesign").ToString.ToUpper
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is posted through BeginInvoke, so it runs only after the Load handler
                    ' has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()

        ' The form is reset to the date-range layout: both date boxes show today and every other
        ' range or code filter is hidden.
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbStgroupcode.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

        TxtBeginday.DateTime = DateTime.Now
        TxtEndday.DateTime = DateTime.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False

        ComboTaxtype.Visible = False
        ' Each combo must hold at least one item here, or setting index 0 throws.
        ComboTaxtype.SelectedIndex = 0
        ComboBuytype.Visible = False
        ComboBuytype.SelectedIndex = 0
        ComboStgroupcode.Visible = False
        ComboStgroupcode.SelectedIndex = 0
        ProgressBar.Value = 0
        ' The group list is reloaded from the database, and its selection returns to "ALL".
        Call SetStgroupcode()

        ' Setting Checked raises CheckedChanged only when the value actually changes. That happens
        ' here only if RadioButton1 was not already checked.
        RadioButton1.Checked = True
    End Sub
    Private Sub ClearChart()
        Dim Arrmonth() As String
        Dim Arrsupplier() As String

        If myLanguage = "TH" Then
            Dim months() As String = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
            Arrmonth = months
        Else
            Dim months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Arrmonth = months
        End If

        ' Each series gets a month name and a single point with an argument but no value.
        ' Arrmonth(x) is read for every series, so this relies on the chart having no more than
        ' twelve series.
        For x As Integer = 0 To ChartTotalpo.Series.Count - 1
            With ChartTotalpo.Series(x)
                If x < Arrmonth.Length Then
                    .Name = Arrmonth(x)
                Else
                    .Name = "Unnamed"
                End If
                ChartTotalpo.Series(x).Points.Clear()
                'Put your points
                Dim A As New SeriesPoint(Arrmonth(x))
                .Points.Add(A)
            End With
        Next

        ' The five placeholder names give one series per rank of the top-five supplier chart.
        ' Arrsupplier(y) is read for every series, so the chart must have at most five series.
        Arrsupplier = New String() _
                        {"A", "B", "C", "D", "E"}

        For y As Integer = 0 To ChartTopsupplier.Series.Count - 1
            With ChartTopsupplier.Series(y)
                If y < Arrsupplier.Length Then
                    .Name = Arrsupplier(y)
                Else
                    .Name = "Unnamed"
                End If
                ChartTopsupplier.Series(y).Points.Clear()
                'Put your points
                Dim B As New SeriesPoint(Arrsupplier(y))
                .Points.Add(B)
            End With
        Next
    End Sub
    Private Sub BtnRefreshStgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshStgroup.Click
        Call SetStgroupcode()
    End Sub
    Private Sub SetStgroupcode()
        Dim strSQL As String = ""

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try

            Cursor.Current = Cursors.WaitCursor

            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            strSQL = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ' "ALL" is always item 0, so the count check below always passes and the list starts
            ' on "ALL". Each database row is shown as "code = description".
            ComboStgroupcode.Items.Add("ALL")

            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr("Stgroupcode") & " = " & mySqldr("Stgroupdes"))
            Loop

            mySqldr.Close()
            myConn.Close()

            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' GetStgroupcode returns the code part of the selected text. Mid is 1-based, and the loop
    ''' walks positions from Length-1 down to 1 without stopping. The leftmost "=" in that range
    ''' therefore wins, and the text before it, minus the one character just ahead of "=", is
    ''' returned. For "A01 = Raw" the "=" is at position 5, so Mid(text, 1, 3) gives "A01". "ALL"
    ''' has no "=", so the result is an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim intI As Integer = 0
        Dim mStgroupcode As String = ""

        For intI = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, intI, 1) = "=" Then
                mStgroupcode = Mid(ComboStgroupcode.Text, 1, intI - 2)
            End If
        Next
        Return mStgroupcode
    End Function
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab because "+" means
    ''' Shift in SendKeys. F4 clears, F5 prints ("P"), F6 opens design ("D") and F9 closes. Ctrl+L
    ''' opens the language form unless myVersion is "SS", passing the form name through
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub Frm_reppo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
        ElseIf e.KeyCode = Keys.F6 Then 'Design
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then

            Else
                myFormParameterStrA = Me.Name
                Dim obj As New Frm_language
                If myFormSize = "ORG" Then
                    obj.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    obj.StartPosition = FormStartPosition.CenterScreen
                End If
                obj.ShowDialog()
                obj.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_reppo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled so its character goes no further. KeyDown has already turned it
        ' into a Tab.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' "P" is the same print code that F5 sends.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    ''' <summary>
    ''' "D" is the same design code that F6 sends.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
End Class
