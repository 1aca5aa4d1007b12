' Handles language loading, permission checks, keyboard shortcuts, filter reset and the stock
' group list for a stock code analysis report. SetLanguage and SetLanguageFHD set captions, the
' first from a per-form text file and the second from Thai or English literals. CleckPermission
' and SetStgroupcode each put a new connection and command for the configured database type (0
' OleDb, 1 SQL Server, 2 MySQL) into the shared myConn, myCmd and mySqldr fields, and both close
' the connection on their success and error paths. ClearText resets every filter to its default
' and calls SetStgroupcode, whose "code = description" entries GetStgroupcode parses back into a
' bare code. Toolbar and F5/F6 print and design actions both go to PrintData with "P" or "D", and
' values pass between forms through myFormParameterStrA.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()
        ' The file name is the form's Name plus ".ns" in the Language folder under the start-up
        ' path; when the file is absent, the designer captions stay and the combos are not
        ' cleared.
        Dim strFileName As String = Application.StartupPath & "\Language\" & Name & ".ns"
        If Not File.Exists(strFileName) Then Exit Sub
        Using sr As StreamReader = File.OpenText(strFileName)
            ' These combos are emptied before any line is read; SetStgroupcode refills
            ' ComboStgroupcode, and ClearText later selects fixed indexes in ComboMonth and
            ' ComboPricetype, which need items by then.
            ComboMonth.Items.Clear()
            ComboPricetype.Items.Clear()
            ComboStgroupcode.Items.Clear()
            Dim sLine As String = sr.ReadLine()
            Do Until sLine Is Nothing
                ' Each line is comma-separated with a tag in the first field, and the tag picks
                ' which helper applies the remaining fields to the form's controls.
                Dim mySplit() As String = Split(sLine, ",")
                Dim sStr As String = Trim(mySplit(0))
                If sStr = "LAB" Or sStr = "BTN" Or sStr = "CHB" Or sStr = "TOT" Or sStr = "GRB" Or sStr = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mySplit)
                End If
                If sStr = "RBT" Then ShowLangRadio(Me, TabControl, mySplit)
                If sStr = "CMB" Then ShowLangCombo(Me, TabControl, mySplit)
                If sStr = "FRM" Then ShowLangForm(Me, mySplit)
                If sStr = "TST" Or sStr = "TSP" Then ShowLangToolStrip(Me, mySplit)
                If sStr = "MSG" Then
                    ' MSG lines carry a code in the second field: WAN, NFD and ERR fill the
                    ' warning, not-found and error prefixes, and mErrorMsg is what the catch
                    ' blocks below put before exception text.
                    If mySplit(1) = "WAN" Then mWarningMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mySplit(1), mySplit)
                End If
                sLine = sr.ReadLine
                ' Trim returns an empty string for Nothing, so both the end of the file and the
                ' first blank line stop the loop, and lines after a blank line are never read.
                If Trim(sLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub SetLanguageFHD()
        ' Only "TH" gives Thai captions, and any other myLanguage value gets the English set;
        ' these labels and chart titles are set here directly rather than through the language
        ' file.
        If myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotalremain.Text = "จำนวนสินค้าคงเหลือทั้งหมด"
            LbTotalcost.Text = "ต้นทุนสินค้าทั้งหมด"
            LbAveragecost.Text = "เฉลี่ยต้นทุน"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartTopCost.Titles(0).Text = "5 อันดับสินค้าที่มูลค่าต้นทุนสูงสุด"
            ChartTopProfit.Titles(0).Text = "5 อันดับสินค้าที่ให้กำไรสูงสุด"
        Else
            TabPage4.Text = "Statistical Data"
            LbTotalremain.Text = "Total Remain"
            LbTotalcost.Text = "Total Cost"
            LbAveragecost.Text = "Average Cost"
            LbSaleyear.Text = "Yearly Data"
            ChartTopCost.Titles(0).Text = "Top 5 Products with Highest Costs"
            ChartTopProfit.Titles(0).Text = " Top 5 Products with Highest Profits"
        End If
    End Sub

    Private Sub CleckPermission()
        ' A fresh connection and command for the provider matching myDatabasetype replace whatever
        ' the shared fields held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sqlStr As String = ""
        Dim sTr As String = Name
        Dim sParamUser As String = "@Usercode"
        Dim sParamForm As String = "@Formname"
        ' OleDb binds parameters by position with "?" markers, so for type 0 the two parameters
        ' must stay added in the order user, then form name; the other providers match them by the
        ' @ names.
        If myDatabasetype = 0 Then
            sParamUser = "?"
            sParamForm = "?"
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sqlStr = "Select * From Permission Where Usercode=" & sParamUser & " "
            sqlStr &= "And Formname=" & sParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                ' Concatenating with "" yields a string, so a Nothing value becomes empty text.
                prmUser.Value = "" & myUserCode
                .Parameters.Add(prmUser)
                Dim prmForm As Object = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                ' The form's Name is the lookup key, so Permission rows must carry exactly this
                ' form's name.
                prmForm.Value = "" & sTr
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used, and its values are upper-cased so "n" also
            ' counts as a denial; when no row matches, nothing is disabled and the form stays
            ' open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is posted with BeginInvoke, so it runs after the current handler returns
                ' rather than inside this call.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_repstcodeanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control with a simulated Tab, and Up moves to the
        ' previous one with Shift+Tab.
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
        ElseIf e.KeyCode = Keys.F12 Then
            ' The caption is replaced by whatever SwitchMode returns for the current caption.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens Frm_language except when myVersion is "SS", and the form's Name is
            ' passed through myFormParameterStrA for that dialog to read.
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim frm As Frm_language = New Frm_language
            ' "ORG" places the dialog at the stored screen point and "FHD" centres it; any other
            ' value leaves the dialog's own start position.
            If myFormSize = "ORG" Then frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub Frm_repstcodeanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown already turns Enter into a Tab, and marking the Enter character handled stops it
        ' from reaching the focused control.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Resets the report to its default filter layout, with the stock code range, group and
        ' price type visible and the month/year and date range controls hidden.
        RadioButton1.Checked = True
        TxtStcodebegin.Text = ""
        TxtStcodeend.Text = ""
        ' This reloads the group list from the database, so each clear runs a query.
        SetStgroupcode()
        ComboPricetype.SelectedIndex = 0
        ' The index assumes ComboMonth lists the months in calendar order, so March gives index 2.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        ' The year defaults to the Buddhist era, which is the Gregorian year plus 543 (2024
        ' becomes 2567); only English with the current culture en-GB uses the Gregorian year.
        TxtYear.Text = Date.Now.Year + 543
        If myLanguage = "EN" Then
            Dim sCurrsenID As String = System.Globalization.CultureInfo.CurrentCulture.ToString
            If sCurrsenID = "en-GB" Then TxtYear.Text = Year(Date.Now)
        End If
        LbStcodebegin.Visible = True
        LbStcodeend.Visible = True
        LbStgroupcode.Visible = True
        LbPricetype.Visible = True
        TxtStcodebegin.Visible = True
        TxtStcodeend.Visible = True
        ComboStgroupcode.Visible = True
        ComboPricetype.Visible = True
        BtnSeekStcodebegin.Visible = True
        BtnSeekStcodeend.Visible = True
        BtnStgrouprefresh.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        ComboMonth.Visible = False
        TxtYear.Visible = False
        LbDatebegin.Visible = False
        LbDateend.Visible = False
        TxtDatebegin.DateTime = Date.Now
        TxtDateend.DateTime = Date.Now
        TxtDatebegin.Visible = False
        TxtDateend.Visible = False
        ProgressBar.Visible = True
        ProgressBar.Value = 0
        TxtStcodebegin.Focus()
        ' The statistic totals read "0" after a clear.
        TxtTotalremain.Text = "0"
        TxtTotalcost.Text = "0"
        TxtAveragecost.Text = "0"
    End Sub

    Private Sub ClearChart()
        ' Each chart series is renamed by position to A through E, and its points are replaced by
        ' one point that carries the same letter as its argument and no values.
        Dim nameArr As String() = New String() {"A", "B", "C", "D", "E"}
        For i As Integer = 0 To ChartTopCost.Series.Count - 1
            Dim chartSeries As Series = ChartTopCost.Series(i)

            ' ตั้งชื่อ Series ตาม Index
            If i < nameArr.Length Then
                chartSeries.Name = nameArr(i)
            Else
                chartSeries.Name = "Unnamed"
            End If

            chartSeries.Points.Clear()
            Dim chartPoint As SeriesPoint = New SeriesPoint(nameArr(i))
            chartSeries.Points.Add(chartPoint)
        Next
        ' Applies the same reset to the profit chart, using the same letter names.
        For i As Integer = 0 To ChartTopProfit.Series.Count - 1
            Dim chartSeries As Series = ChartTopProfit.Series(i)

            ' ตั้งชื่อ Series ตาม Index
            If i < nameArr.Length Then
                chartSeries.Name = nameArr(i)
            Else
                chartSeries.Name = "Unnamed"
            End If

            chartSeries.Points.Clear()
            Dim chartPoint As SeriesPoint = New SeriesPoint(nameArr(i))
            chartSeries.Points.Add(chartPoint)
        Next
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekStcodebegin.Click
        ' The seek dialog is modal, and after it closes the chosen code is read from
        ' myFormParameterStrA.
        Dim frm As Frm_seekstcode = New Frm_seekstcode
        If myFormSize = "ORG" Then frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        ' A blank result leaves the current begin code unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then TxtStcodebegin.Text = myFormParameterStrA
    End Sub

    Private Sub BtnSeekStcodeend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekStcodeend.Click
        Dim frm As Frm_seekstcode = New Frm_seekstcode
        If myFormSize = "ORG" Then frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Works like the begin-code seek, but the result goes into the end-code box.
        If Trim(myFormParameterStrA).Length > 0 Then TxtStcodeend.Text = myFormParameterStrA
    End Sub

    Private Sub BtnStgrouprefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStgrouprefresh.Click
        SetStgroupcode()
    End Sub

    Private Sub SetStgroupcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sqlStr As String = ""

        Try
            ' The wait cursor shows during the query, and Finally restores it and closes the
            ' connection whatever happens.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sqlStr = "Select * From Stgroupcode Order By Stgroupcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ' "ALL" is added first, so index 0 always exists, and GetStgroupcode returns an empty
            ' string for it.
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' Each entry has the form "code = description", which is the format GetStgroupcode
                ' parses.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Function GetStgroupcode() As String
        Dim inti As Integer = 0
        Dim strStgroupcode As String = ""
        ' Mid is 1-based; the scan runs from the second-last character down to the first, and each
        ' "=" found overwrites the result, so the leftmost "=" decides it. Mid(text, 1, inti - 2)
        ' also drops the space before the "=": for "A01 = Drinks" the "=" is at position 5 and the
        ' result is "A01". Text without "=", such as "ALL", returns an empty string.
        For inti = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, inti, 1) = "=" Then strStgroupcode = Mid(ComboStgroupcode.Text, 1, inti - 2)
        Next
        Return strStgroupcode
    End Function

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' Toolbar Print and Design share PrintData with F5 and F6, passing "P" or "D".
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
