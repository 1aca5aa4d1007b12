' Handles the filter panel and toolbar of a stock-code analysis report form. It loads translated
' captions from a per-form language file, reads the current user's permission row, fills the stock
' group combo from the database, resets the filters to defaults, and routes toolbar clicks and
' function keys to ClearText and PrintData. The shared connection, command and reader fields are
' recreated before each query according to myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL).
' ClearText calls SetStgroupcode, so every reset reloads the group list, and the seek buttons read
' the code picked in Frm_seekstcode back through myFormParameterStrA.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

#Region "Data Menbers"
#End Region

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns line by line and splits each line on commas. The first
    ''' field picks which helper applies the remaining fields to controls. If the file is missing,
    ''' the design-time captions stay and the three combos keep their items.
    ''' </summary>
    Private Sub SetLanguage()

        Dim FILE_NAME As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(FILE_NAME) Then
            Exit Sub
        End If
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(FILE_NAME)
            ' The three combo lists are emptied before any line is read, so whatever they hold
            ' afterwards comes from this pass over the file.
            ComboMonth.Items.Clear()
            ComboPricetype.Items.Clear()
            ComboStgroupcode.Items.Clear()
            Dim line As String
            line = objReader.ReadLine()
            Do While line IsNot Nothing

                Dim strSplit() As String
                strSplit = Split(line, ",")
                Select Case Trim(strSplit(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControl, ToolTip, strSplit)
                    Case "RBT"
                        ShowLangRadio(Me, TabControl, strSplit)
                    Case "CMB"
                        ShowLangCombo(Me, TabControl, strSplit)
                    Case "FRM"    'Form Text
                        ShowLangForm(Me, strSplit)
                    Case "TST", "TSP"  'ShowLangToolStrip
                        ShowLangToolStrip(Me, strSplit)
                    ' For MSG lines the second field selects which message string is stored (WAN,
                    ' NFD or ERR). Any other code is ignored.
                    Case "MSG"

                        If strSplit(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(strSplit(1), strSplit)
                        End If
                        If strSplit(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(strSplit(1), strSplit)
                        End If
                        If strSplit(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(strSplit(1), strSplit)
                        End If
                End Select

                line = objReader.ReadLine()
                ' Reading stops at the first blank line as well as at end of file. At end of file
                ' line is Nothing, and VB's Trim turns that into an empty string, so the length
                ' test ends the loop.
                If Trim(line).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Sets the statistics tab and chart captions in Thai when myLanguage is "TH" and in English
    ''' for any other value.
    ''' </summary>
    Private Sub SetLanguageFHD()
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
    ''' <summary>
    ''' Looks up the Permission row for myUserCode and the fixed form name "Frm_repstcodeanalysis".
    ''' Only the first row read is used. If no row matches, the toolbar stays enabled and the mCan*
    ''' flags keep their earlier values.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Dim myFormname As String = "Frm_repstcodeanalysis"
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb takes positional "?" placeholders and the other providers take the named
            ' @Usercode, so the placeholder follows myDatabasetype while the parameter is always
            ' added under the same name. The form name is written into the SQL as a literal.
            mySql = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            mySql &= "And Formname='" & myFormname & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                Dim prmUsercode As Object = .CreateParameter()
                prmUsercode.ParameterName = "@Usercode"
                ' A Nothing user code is sent as an empty string, which matches no real user row.
                prmUsercode.Value = If(myUserCode, "")
                .Parameters.Add(prmUsercode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Flags are upper-cased before comparison, so "n" and "N" both deny.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is queued with BeginInvoke so it runs after the current handler returns,
                ' rather than tearing the form down mid-call.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with a simulated Tab, Up sends Shift+Tab, and F4, F5, F6,
    ''' F9 and F12 mirror Clear, Print, Design, Exit and the title-mode toggle.
    ''' </summary>
    Private Sub Frm_repstcodeanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            Text = SwitchMode(Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then   'Edit Language
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim myLanguage As New Frm_language
            If myFormSize = "ORG" Then
                myLanguage.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myLanguage.StartPosition = FormStartPosition.CenterScreen
            End If
            myLanguage.ShowDialog()
            myLanguage.Dispose()
        End If
    End Sub

    Private Sub Frm_repstcodeanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the character is not processed further by the focused control,
        ' since KeyDown already turned it into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Restores the default filter layout: stock code range, group and price type are shown, while
    ''' month/year and the date range are hidden. It also reloads the group list and zeroes the
    ''' progress bar and the statistics boxes.
    ''' </summary>
    Private Sub ClearText()

        RadioButton1.Checked = True
        TxtStcodebegin.Text = ""
        TxtStcodeend.Text = ""
        SetStgroupcode()
        ComboPricetype.SelectedIndex = 0
        ' Month is 1 to 12 and the combo index is 0 to 11, so March gives index 2.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        ' The year is shown in the Buddhist era, Gregorian plus 543. Only an English language
        ' setting together with the en-GB culture switches it back to the Gregorian year.
        TxtYear.Text = Date.Now.Year + 543
        If myLanguage = "EN" Then
            Dim strCulture As String = System.Globalization.CultureInfo.CurrentCulture.ToString()
            If strCulture = "en-GB" Then
                TxtYear.Text = Year(Date.Now)
            End If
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
        TxtTotalremain.Text = "0"
        TxtTotalcost.Text = "0"
        TxtAveragecost.Text = "0"

    End Sub


    ''' <summary>
    ''' Gives the series of both charts the names A to E in order and leaves each with a single
    ''' point that carries only its letter as the argument and no value, which blanks the charts.
    ''' </summary>
    Private Sub ClearChart()
        Dim seriesNames() As String = {"A", "B", "C", "D", "E"}
        For i As Integer = 0 To ChartTopCost.Series.Count - 1    ' Iterate through each series in the ChartControl
            Dim series As DevExpress.XtraCharts.Series = ChartTopCost.Series(i)

            If i < seriesNames.Length Then
                series.Name = seriesNames(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim point As New DevExpress.XtraCharts.SeriesPoint(seriesNames(i))
            series.Points.Add(point)    ' Add one data point with empty value to each series
        Next
        For i As Integer = 0 To ChartTopProfit.Series.Count - 1    ' Iterate through each series in the ChartControl
            Dim series As DevExpress.XtraCharts.Series = ChartTopProfit.Series(i)

            If i < seriesNames.Length Then
                series.Name = seriesNames(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim point As New DevExpress.XtraCharts.SeriesPoint(seriesNames(i))
            series.Points.Add(point)    ' Add one data point with empty value to each series
        Next
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the dialog closes, myFormParameterStrA holds the code chosen there. A blank value
    ''' leaves the current start code unchanged.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekStcodebegin.Click
        Dim myForm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        myForm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtStcodebegin.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Same as the start-code seek, but the result goes into the end-code box.
    ''' </summary>
    Private Sub BtnSeekStcodeend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekStcodeend.Click
        Dim myForm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        myForm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtStcodeend.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnStgrouprefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStgrouprefresh.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills the group combo with "ALL" followed by "code = description" entries in code order,
    ''' then selects "ALL". Errors are shown with the loaded error prefix, and the combo is left as
    ''' far as it got.
    ''' </summary>
    Private Sub SetStgroupcode()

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

        Dim mySql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Stgroupcode Order By Stgroupcode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()

            ' The count is at least one here because "ALL" was added first, so index 0 is always
            ' "ALL".
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Close runs again in Finally, and closing an already closed ADO.NET connection does
            ' not throw.
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Recovers the group code from the combo text by scanning from the second-to-last character
    ''' back to the first. Each "=" found overwrites mStr, so the leftmost "=" in that range decides
    ''' the result. Mid takes i-2 characters to drop the space before it: for "A01 = Food" the "="
    ''' is at position 5, giving "A01". "ALL" has no "=" and returns an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        Dim mStr As String = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then
                mStr = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next i
        GetStgroupcode = mStr
    End Function

    ''' <summary>
    ''' The toolbar buttons and F5/F6 share PrintData: "P" prints and "D" opens the designer.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
