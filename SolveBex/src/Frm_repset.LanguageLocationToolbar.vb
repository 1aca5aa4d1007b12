' Fills in the report form's text, checks what the user may do, resets its filter controls and
' location list, and maps keys to actions. SetLanguage reads per-form lines from a text file and
' stores message strings such as mErrorMsg, which later appear in the error boxes of
' CleckPermission and SetLocationcode. CleckPermission can disable ToolStripPrint and
' ToolStripDesign, and the F5 and F6 shortcuts check those same Enabled flags, so a denied right
' blocks both the toolbar button and the key. ClearText calls SetLocationcode, which fills
' ComboLocationmain with "code = description" entries that GetLocationcode parses back into a
' code.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()

        Dim tFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim mystr As String

        ' With no file for this form, all captions and messages keep their current values.
        If Not System.IO.File.Exists(tFilename) Then
            Exit Sub
        End If
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(tFilename)
            mystr = objReader.ReadLine
            Do While mystr IsNot Nothing

                ' Each line is comma separated. The first field picks the control type and is
                ' handed on whole to the matching myModule routine, so e.g. "BTN,..." goes to
                ' ShowLangText.
                Dim myarr() As String = Split(mystr, ",")

                Dim ptype As String

                ptype = Trim(myarr(0))
                If ptype = "LAB" Or ptype = "BTN" Or
                    ptype = "CHB" Or ptype = "TOT" Or
                    ptype = "GRB" Or ptype = "TAB" Then
                    myModule.ShowLangText(Me, TabControl, ToolTip, myarr)
                End If
                If ptype = "RBT" Then
                    myModule.ShowLangRadio(Me, TabControl, myarr)
                End If
                If ptype = "CMB" Then
                    myModule.ShowLangCombo(Me, TabControl, myarr)
                End If
                If ptype = "FRM" Then
                    myModule.ShowLangForm(Me, myarr)
                End If
                If ptype = "TST" Or
                    ptype = "TSP" Then
                    myModule.ShowLangToolStrip(Me, myarr)
                End If

                ' For message lines the second field chooses which message variable receives the
                ' text, and unknown keys are ignored.
                If ptype = "MSG" Then
                    If myarr(1) = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "EDT" Then
                        mEditMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "DEL" Then
                        mDeleteMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "WAN1" Then
                        mWarningMsg1 = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "WAN2" Then
                        mWarningMsg2 = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "DUP" Then
                        mDupMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                    If myarr(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(myarr(1), myarr)
                    End If
                End If

                mystr = objReader.ReadLine
                ' Strings.Trim returns "" for Nothing, so this test ends the loop both at the
                ' first blank line and at end of file.
                If Trim(mystr).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        End Using
    End Sub

    Private Sub SetLanguageFHD()
        ' Any language other than "TH" gets the English texts. Each chart must already have at
        ' least one title, because index 0 is set directly.
        If myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotaldoc.Text = "จำนวนเอกสารการจัดชุด"
            LbTotalSetcode.Text = "จำนวนสินค้าจัดชุด"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartYearSetdoc.Titles(0).Text = "จำนวนเอกสารการจัดชุดประจำปี"
            ChartTop5ProductSet.Titles(0).Text = "สรุป 5 อันดับสินค้าที่มีการจัดชุด"
        Else
            TabPage4.Text = "Statistical Data"
            LbTotaldoc.Text = "Total Documents"
            LbTotalSetcode.Text = "Total Setcode"
            LbSaleyear.Text = "Yearly Data"
            ChartYearSetdoc.Titles(0).Text = "Annual Number of Set Documents By Months"
            ChartTop5ProductSet.Titles(0).Text = "Top 5 Set Products By Quantity"
        End If
    End Sub

    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL, and the connection and command are kept in
        ' shared fields.
        Select Case myDatabasetype
            Case 0
                myConn = New Oledb.OleDbConnection
                myCmd = New Oledb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySql As String = ""
        Dim tFormname As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position rather than by name, so the two parameters
            ' below must stay in Usercode, Formname order.
            If myDatabasetype = 0 Then
                mySql = "Select * From Permission Where Usercode=? "
                mySql = mySql & "And Formname=?"
            Else
                mySql = "Select * From Permission Where Usercode=@Usercode "
                mySql = mySql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", tFormname)
                mySqldr = .ExecuteReader
            End With
            'MySqlCommand.ExecuteNonQuery() Method to execute insert, update, and delete command.
            'MySqlCommand.ExecuteReader() Method to execute multiple rows command from select satement.
            'MySqlCommand.ExecuteScaler() Method to execute command when select only one values

            mySqldr.Read()
            ' Only the first matching row is used. If there is no row, every button stays enabled
            ' and the form stays open.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Values are upper-cased first, so "n" also denies the right; any other value,
                ' including empty, leaves the button enabled.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke posts Close to the message queue, so the form closes after the
                    ' current handler returns instead of partway through it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Returns the filters to the date-range layout, with both dates set to today and the
    ''' multi-code, year and location inputs hidden.
    ''' </summary>
    Private Sub ClearText()
        'Show label
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbYear.Visible = False
        LbLocationmain.Visible = False

        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False

        TxtYear.Visible = False

        'default Year
        Dim tYear As String = ""
        Dim tCode As String

        ' Years below 2500 get 543 added to make the Thai Buddhist-era year, so 2024 becomes 2567.
        ' English mode under the en-GB culture overrides this with the plain year.
        If Date.Now.Year < 2500 Then
            tYear = Date.Now.Year + 543
        Else
            tYear = Date.Now.Year
        End If
        TxtYear.Text = tYear
        If myLanguage = "EN" Then
            tCode = System.Globalization.CultureInfo.CurrentCulture.ToString()
            If tCode = "en-GB" Then
                TxtYear.Text = Date.Now.Year()
            End If
        End If

        'Hide Button
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        ComboLocationmain.Visible = False

        ProgressBar.Value = 0

        ' Reloads the location list from the database on every clear, then selects the first
        ' option.
        SetLocationcode()
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Gives each series one placeholder point. In the yearly chart, series i is labelled with
    ''' month i, so the first series gets "Jan".
    ''' </summary>
    Private Sub ClearChart()
        Dim arrName As String() = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        For i As Integer = 0 To ChartYearSetdoc.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartYearSetdoc.Series(i)

            series.Points.Clear()

            Dim point As New DevExpress.XtraCharts.SeriesPoint(arrName(i))
            series.Points.Add(point)
        Next


        ' Top-5 chart series are renamed ST1 to ST5 and each given a point with that same label.
        arrName = {"ST1", "ST2", "ST3", "ST4", "ST5"}
        For i As Integer = 0 To ChartTop5ProductSet.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTop5ProductSet.Series(i)

            If (i < arrName.Length) Then
                series.Name = arrName(i)
            Else
                series.Name = "Unnamed"
            End If

            series.Points.Clear()

            Dim point As New DevExpress.XtraCharts.SeriesPoint(arrName(i))
            series.Points.Add(point)


        Next

    End Sub

    Private Sub BtnRefreshLocation_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    Private Sub SetLocationcode()
        Dim mySql As String = ""

        Select Case myDatabasetype
            Case 0
                myConn = New Oledb.OleDbConnection
                myCmd = New Oledb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New Oledb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' "ALL" is always added first, so the list is never empty and the Count test below
            ' always passes.
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")

            Do While mySqldr.Read = True
                ' Entries take the form "code = description", which is what GetLocationcode
                ' depends on.
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboLocationmain.Items.Count > 0 Then
                ' Branch users lose "ALL" and the full list and see only their own location.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If

                ComboLocationmain.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on success and on error, so the wait cursor is always restored.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Scans the combo text from right to left for "=" and keeps everything before the space that
    ''' precedes it. The scan goes on to position 1, so the leftmost "=" decides. For "A01 = Main",
    ''' "=" is at position 5 and the result is Mid(text, 1, 3) = "A01". "ALL" has no "=" and returns
    ''' "".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim i As Integer = 0
        GetLocationcode = ""
        For i = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, i, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationmain.Text, 1, i - 2)
            End If
        Next
    End Function

    Private Sub Frm_repset_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter and Down move focus forward as Tab does, and Up moves it back as Shift+Tab does.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' The Enabled checks apply the denials set in CleckPermission to the keys as well.
            If ToolStripPrint.Enabled Then
                PrintData("P")
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If ToolStripDesign.Enabled Then
                PrintData("D")
            End If
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim fLanguage As New Frm_language
                ' "ORG" places the dialog at the stored screen position, and "FHD" centres it.
                If myFormSize = "ORG" Then
                    fLanguage.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    fLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                fLanguage.ShowDialog()
                fLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_repset_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character, since KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        ' Same action as F5. The toolbar needs no Enabled check because a disabled item raises no
        ' Click.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        ' Same action as F6.
        PrintData("D")
    End Sub

End Class
