' Localizes this report form from comma-separated language files, applies the current user's
' Permission row, and handles keyboard and toolbar commands. The two loaders read files from the
' Language folder under the startup path and pass each line, by its first field, to the matching
' ShowLang helper. CleckPermission stores the Canopen, Canprint and Candesign flags in fields that
' both the toolbar state and the F5/F6 shortcuts check. ClearText puts the filter controls back
' into the date-range layout, and ClearChart resets both monthly charts to month-labelled points.
Imports System.IO
Imports System.Windows.Forms

Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads "&lt;form name&gt;.ns" and applies each line to the controls under TabControl. If the
    ''' file is missing, the method exits at once and the designer text stays.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFile) Then
            Exit Sub
        End If
        Using reader As StreamReader = File.OpenText(mFile)
            Dim line As String = reader.ReadLine
            Dim aValue() As String
            Dim aHead As String
            ' The three combo boxes are emptied before any line is read. ClearText later selects
            ' index 0 only when a combo has items.
            ComboTaxtype.Items.Clear()
            ComboBuytype.Items.Clear()
            ComboLocationmain.Items.Clear()

            Do While Not line Is Nothing
                ' Each line is split on commas. Field 0 is the record kind and decides which
                ' helper, if any, gets the whole array.
                aValue = Split(line, ",")
                aHead = Trim(aValue(0))
                ' These kinds all carry display text, so one helper handles them. It gets the tab
                ' control and the tooltip so it can reach controls on tab pages and set tooltip
                ' text. Lines with an unknown kind are skipped.
                If aHead = "LAB" Or aHead = "BTN" Or aHead = "CHB" Or aHead = "TOT" Or aHead = "GRB" Or aHead = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, aValue)
                End If
                If aHead = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, aValue)
                End If
                If aHead = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, aValue)
                End If
                If aHead = "FRM" Then
                    Call ShowLangForm(Me, aValue)
                End If
                If aHead = "TST" Or aHead = "TSP" Then
                    Call ShowLangToolStrip(Me, aValue)
                End If
                ' For MSG lines the second field picks the message slot (warning, not found or
                ' error). The same field is also passed to ShowLangMSG along with the line.
                If aHead = "MSG" Then
                    Select Case aValue(1)
                        Case "WAN"
                            mWarningMsg = ShowLangMSG(aValue(1), aValue)
                        Case "NFD"
                            mNotFoundMsg = ShowLangMSG(aValue(1), aValue)
                        Case "ERR"
                            mErrorMsg = ShowLangMSG(aValue(1), aValue)
                    End Select
                End If
                line = reader.ReadLine
                ' A blank line ends reading early. At end of file ReadLine returns Nothing, Trim
                ' turns that into an empty string, and the loop also stops here.
                If Trim(line).Length = 0 Then Exit Do
            Loop
            reader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same line format as SetLanguage, but read from "&lt;form name&gt;FHD.ns" and applied to
    ''' TabControlFHD. MSG lines are ignored here, so the message fields keep whatever SetLanguage
    ''' set.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mFile As String
        Dim alen As Integer = 0
        Dim alanguage As String = ""
        mFile = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(mFile) Then
            Exit Sub
        End If
        Using reader As StreamReader = File.OpenText(mFile)
            Dim line As String = reader.ReadLine
            Dim aValue() As String
            Dim aHead As String
            Do While Not line Is Nothing
                aValue = Split(line, ",")
                aHead = Trim(aValue(0))
                If aHead = "LAB" Or aHead = "BTN" Or aHead = "CHB" Or aHead = "TOT" Or aHead = "GRB" Or aHead = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, aValue)
                End If
                If aHead = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, aValue)
                End If
                If aHead = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, aValue)
                End If
                If aHead = "FRM" Then
                    Call ShowLangForm(Me, aValue)
                End If
                If aHead = "TST" Or aHead = "TSP" Then
                    Call ShowLangToolStrip(Me, aValue)
                End If
                line = reader.ReadLine
                If Trim(line).Length = 0 Then Exit Do
            Loop
            reader.Close()
        End Using
        ' This runs after the file loop, so these fixed Thai or English texts always replace any
        ' file text for the annual labels and the first title of each chart. Any myLanguage other
        ' than "TH" gets English.
        If myLanguage = "TH" Then
            LbCountdocno.Text = "จำนวนใบลดหนี้ประจำปี"
            LbTotalall.Text = "ยอดเงินใบลดหนี้ประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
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
    ''' <summary>
    ''' Picks the provider objects by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. It
    ''' then reads the Permission row for myUserCode and this form's Name.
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

        Dim mSql As String = ""
        Dim mName As String = Me.Name
        Try
            With myConn
                ' Closes the shared connection first, because its connection string can't be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mUserParam As String = "@Usercode"
            Dim mFormParam As String = "@Formname"
            ' OleDb binds parameters by position and needs "?" placeholders, so the two
            ' AddWithValue calls below must stay in the same order as the placeholders in the SQL.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            mSql = "Select * From Permission Where Usercode=" & mUserParam & " "
            mSql = mSql & "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. If there is no row, the flags keep their
            ' current values and every feature stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Only an exact "N" (any case, after ToUpper) disables a feature. Empty or any
                ' other value leaves it allowed.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke posts Close to the message queue, so the form closes after the
                    ' current event handler returns instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The text comes from mErrorMsg, which SetLanguage fills from an "MSG,ERR" line. If
            ' that has not run, the prefix is whatever the field already holds.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down send Tab and Up sends Shift+Tab ("+" in SendKeys), so the keyboard moves
    ''' focus between fields.
    ''' </summary>
    Private Sub Frm_repapreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        ' These shortcuts check the same permission flags that disable the toolbar buttons, so a
        ' denied user can't print or design by keyboard either.
        If e.KeyCode = Keys.F5 AndAlso mCanprint <> "N" Then
            Call PrintData("P")
        End If
        If e.KeyCode = Keys.F6 AndAlso mCandesign <> "N" Then
            Call PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' With Control held, this key opens Frm_language for this form, except when myVersion is
        ' "SS". The form name goes through the global myFormParameterStrA, and the dialog is
        ' placed at the saved screen point for "ORG" or centered for "FHD".
        If e.Control And e.KeyCode = 76 Then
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

    Private Sub Frm_repapreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marking the carriage return as handled keeps it from reaching the focused control, since
        ' KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns the filters to the default date-range mode: both dates set to now, the code-range
    ''' and other filter controls hidden, and the text boxes emptied.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtBeginday.DateTime = System.DateTime.Now
        TxtEndday.DateTime = System.DateTime.Now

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
        LbSaletype.Visible = False
        ComboBuytype.Visible = False
        LbLocationmain.Visible = False
        ComboLocationmain.Visible = False
        BtnRefreshLocation.Visible = False
        ' Index 0 is set only when items exist; setting it on an empty combo box would throw.
        If ComboBuytype.Items.Count > 0 Then
            ComboBuytype.SelectedIndex = 0
        End If
        If ComboTaxtype.Items.Count > 0 Then
            ComboTaxtype.SelectedIndex = 0
        End If
        ProgressBar.Value = 0
        ' Runs after the visibility reset and before focus moves to the start date.
        Call SetLocationcode()
        TxtBeginday.Focus()
    End Sub
    ''' <summary>
    ''' Renames each series in both charts to a month label and gives it one point whose argument is
    ''' that label. Series 0 gets "Jan" or its Thai form, series 1 the next month, and so on.
    ''' </summary>
    Private Sub ClearChart()
        Dim arrMonth() As String
        If myLanguage = "TH" Then
            arrMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            arrMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        ' The Name uses "Unnamed" for a series index with no month label. The point argument is
        ' read from arrMonth by the same index.
        For i As Integer = 0 To ChartMonthlycount.Series.Count - 1
            Dim series1 As DevExpress.XtraCharts.Series = ChartMonthlycount.Series(i)
            ' Set the Name property.
            If i < arrMonth.Length Then
                series1.Name = arrMonth(i)
            Else
                series1.Name = "Unnamed"
            End If
            series1.Points.Clear()
            Dim point7 As New DevExpress.XtraCharts.SeriesPoint(arrMonth(i))
            series1.Points.Add(point7)
        Next
        For i As Integer = 0 To ChartMonthlyamount.Series.Count - 1
            Dim series1 As DevExpress.XtraCharts.Series = ChartMonthlyamount.Series(i)
            ' Set the Name property.
            If i < arrMonth.Length Then
                series1.Name = arrMonth(i)
            Else
                series1.Name = "Unnamed"
            End If
            series1.Points.Clear()
            Dim point7 As New DevExpress.XtraCharts.SeriesPoint(arrMonth(i))
            series1.Points.Add(point7)
        Next
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Print and Design buttons don't check permissions here; they rely on CleckPermission
    ''' having disabled them.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
