' Localizes and secures a report form's screens, and maps its keys and toolbar buttons to
' clearing, printing, report design and closing. SetLanguage and SetLanguageFHD read
' comma-separated lines from a per-form text file and pass each line to a shared module routine
' chosen by the line's leading tag. CleckPermission looks up the current user's row for this form
' and disables or closes parts of the UI. Its error box starts with mErrorMsg, so running
' SetLanguage first gives localized error text. ClearText and ClearChart reset the filter controls
' and the two charts.
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

#Region "Language"
    ''' <summary>
    ''' Loads captions for the standard layout from StartupPath\Language\&lt;form name&gt;.ns. If
    ''' the file is missing, controls and message strings keep their current values.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If (Not File.Exists(mFileName)) Then
            Exit Sub
        End If
        Using mFileReader As StreamReader = File.OpenText(mFileName)
            Dim mText As String = mFileReader.ReadLine
            Dim mySplitText() As String
            Dim mStatusText As String
            ' Empties the document-type combo before any line is read, so it holds only what CMB
            ' lines supply and stays empty if the file has none.
            ComboTypedoc.Items.Clear()
            While Not (mText Is Nothing)
                ' A line such as "LAB,..." splits into fields, and field 0, trimmed, is the tag
                ' that chooses the handler. Tags matching no branch are skipped.
                mySplitText = Split(mText, ",")
                mStatusText = Trim(mySplitText(0))

                If mStatusText = "LAB" Or mStatusText = "BTN" Or mStatusText = "CHB" Or mStatusText = "TOT" Or mStatusText = "GRB" Or mStatusText = "TAB" Then
                    Call myModule.ShowLangText(Me, Me.TabControl, Me.ToolTip, mySplitText)
                End If

                If mStatusText = "RBT" Then
                    Call myModule.ShowLangRadio(Me, Me.TabControl, mySplitText)
                End If

                If mStatusText = "CMB" Then
                    Call myModule.ShowLangCombo(Me, Me.TabControl, mySplitText)
                End If

                If mStatusText = "FRM" Then
                    Call myModule.ShowLangForm(Me, mySplitText)
                End If

                If mStatusText = "TST" Or mStatusText = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, mySplitText)
                End If

                ' MSG lines need a second field naming the message (WAN, NFD or ERR). A MSG line
                ' with no comma would fail at index 1.
                If mStatusText = "MSG" Then
                    If mySplitText(1) = "WAN" Then
                        mWarningMsg = myModule.ShowLangMSG(mySplitText(1), mySplitText)
                    End If
                    If mySplitText(1) = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(mySplitText(1), mySplitText)
                    End If
                    If mySplitText(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(mySplitText(1), mySplitText)
                    End If
                End If

                ' Reading stops at end of file or at the first blank or whitespace-only line. Trim
                ' returns an empty string for Nothing, so both cases end the loop, and any lines
                ' after a blank line are ignored.
                mText = mFileReader.ReadLine
                If Trim(mText).Length = 0 Then
                    Exit While
                End If

            End While
            mFileReader.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Works like SetLanguage for the full-HD layout. It reads "&lt;form name&gt;FHD.ns", targets
    ''' TabControlFHD and handles no MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()

        Dim mLocked As Integer = 0
        Dim mLocker As String = ""
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If (Not File.Exists(mFileName)) Then
            Exit Sub
        End If
        Using mFileReader As StreamReader = File.OpenText(mFileName)
            Dim mText As String = mFileReader.ReadLine
            Dim myFHDSplitText() As String
            Dim mStatusText As String
            While Not (mText Is Nothing)
                myFHDSplitText = Split(mText, ",")
                mStatusText = Trim(myFHDSplitText(0))

                If mStatusText = "LAB" Or mStatusText = "BTN" Or mStatusText = "CHB" Or mStatusText = "TOT" Or mStatusText = "GRB" Or mStatusText = "TAB" Then
                    Call myModule.ShowLangText(Me, Me.TabControlFHD, Me.ToolTip, myFHDSplitText)
                End If

                If mStatusText = "RBT" Then
                    Call myModule.ShowLangRadio(Me, Me.TabControlFHD, myFHDSplitText)
                End If

                If mStatusText = "CMB" Then
                    Call myModule.ShowLangCombo(Me, Me.TabControlFHD, myFHDSplitText)
                End If

                If mStatusText = "FRM" Then
                    Call myModule.ShowLangForm(Me, myFHDSplitText)
                End If

                If mStatusText = "TST" Or mStatusText = "TSP" Then
                    Call myModule.ShowLangToolStrip(Me, myFHDSplitText)
                End If

                mText = mFileReader.ReadLine
                If Trim(mText).Length = 0 Then
                    Exit While
                End If
            End While
            mFileReader.Close()
        End Using
        ' These fixed texts run after the file loop, so they override anything the file set for
        ' these labels and chart titles. They are not applied when the FHD file is missing,
        ' because the method exits early. Each chart must already have at least one title.
        If myModule.myLanguage = "TH" Then
            LbTotalmoney.Text = "ยอดหนี้ทั้งหมดประจำปี"
            LbTotalpayment.Text = "ยอดชำระหนี้ทั้งหมดประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
            CType(ChartMonthlyarcard.Titles(0), Global.DevExpress.XtraCharts.Title).Text = "สรุปยอดหนี้คงค้างประจำปี"
            CType(ChartTopcustomer.Titles(0), Global.DevExpress.XtraCharts.Title).Text = "สรุป 5 อันดับเจ้าหนี้ที่มียอดหนี้คงค้างสุงสุด"
        Else
            LbTotalmoney.Text = "Total Annual Outstanding Debt"
            LbTotalpayment.Text = "Total Annual Debt Payments"
            LbYear.Text = "Yearly Data"
            CType(ChartMonthlyarcard.Titles(0), Global.DevExpress.XtraCharts.Title).Text = "Summary of Annual Outstanding Debt"
            CType(ChartTopcustomer.Titles(0), Global.DevExpress.XtraCharts.Title).Text = "Summary of Top 5 Creditors by Outstanding Payables"
        End If

    End Sub

    ''' <summary>
    ''' Builds a new connection and command for the provider picked by myDatabasetype: 0 OleDb, 1
    ''' SQL Server, 2 MySQL. Any other value keeps the previous objects.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mSqlCommandText As String = ""
        Dim mFormName As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mUserParam As String = "@Usercode"
            Dim mFormParam As String = "@Formname"
            ' OleDb binds parameters by position, not name, so the two values must be added in the
            ' same order as the "?" markers: user code first, then form name.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            mSqlCommandText = "Select * From Permission Where Usercode=" & mUserParam & " "
            mSqlCommandText = mSqlCommandText & "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlCommandText
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mFormName
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If there is no row, nothing is disabled and the
            ' form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Flags are upper-cased, so "n" and "N" both count as denied. Any other value
                ' leaves the feature enabled.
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
                    ' BeginInvoke defers the close until the current event has finished, so the
                    ' form shuts only after this method returns rather than in the middle of the
                    ' caller.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by simulating Tab or Shift+Tab.
    ''' Function keys are checked only when none of those three keys was pressed.
    ''' </summary>
    Private Sub Frm_repapcard_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            ' F4 clears, F5 prints, F6 opens the report designer (the same "P" and "D" modes as
            ' the toolbar), F9 closes and F12 switches the title through SwitchMode.
            If e.KeyCode = Keys.F4 Then
                Call ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                Call PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                Call PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = myModule.SwitchMode(Me.Text)
            End If
            ' Ctrl+L opens the language editor except when myVersion is "SS". The form name is
            ' passed through the shared myFormParameterStrA, which must be set before the dialog
            ' is shown.
            If e.Control And e.KeyCode = Keys.L Then
                If Not myVersion = "SS" Then
                    Dim myLanguageForm As Frm_language
                    myFormParameterStrA = Me.Name
                    myLanguageForm = New Frm_language
                    If myFormSize = "ORG" Then myLanguageForm.Location = New Point(myScreenX, myScreenY)
                    If myFormSize = "FHD" Then
                        myLanguageForm.StartPosition = FormStartPosition.CenterScreen
                    End If

                    myLanguageForm.ShowDialog()
                    myLanguageForm.Dispose()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_repapcard_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character handled, since KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Restores the default filter: the first radio option, today's date for both ends, and an
    ''' empty code range. Date and code inputs are shown, and the user-code and document-type inputs
    ''' are hidden.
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

        LbApcodeBegin.Visible = True
        TxtMultibegin.Visible = True
        BtnMultiBegincode.Visible = True
        LbApcodeEnd.Visible = True
        TxtMultiend.Visible = True
        BtnMultiEndcode.Visible = True

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTypedoc.Visible = False
        ComboTypedoc.Visible = False
        ' Requires the combo to hold at least one item, or setting index 0 fails.
        ComboTypedoc.SelectedIndex = 0

        ProgressBar.Value = 0

        TxtBeginday.Focus()
    End Sub

    ''' <summary>
    ''' Resets both charts to one placeholder point per series. Clearing points first keeps repeated
    ''' calls from piling up points.
    ''' </summary>
    Private Sub ClearChart()
        Dim mArYear() As String
        Dim mArMonth() As String
        If myLanguage = "TH" Then
            mArMonth = New String(11) {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            mArMonth = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        For i As Integer = 0 To ChartMonthlyarcard.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartMonthlyarcard.Series(i)
            ' Series i takes the month at index i as its name and point argument. For example,
            ' series 0 becomes "Jan", or "ม.ค" when myLanguage is "TH".
            If i < mArMonth.Length Then
                series.Name = mArMonth(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim Newseries As New DevExpress.XtraCharts.SeriesPoint(mArMonth(i))
            series.Points.Add(Newseries)
        Next

        ' The top-customer chart gets the labels A to E, one per rank of the five-entry ranking.
        mArYear = New String(4) {"A", "B", "C", "D", "E"}
        For i As Integer = 0 To ChartTopcustomer.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTopcustomer.Series(i)
            If i < mArYear.Length Then
                series.Name = mArYear(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim Newseries1 As New DevExpress.XtraCharts.SeriesPoint(mArYear(i))
            series.Points.Add(Newseries1)
        Next
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Print mode "P", the same as F5.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    ''' <summary>
    ''' Design mode "D", the same as F6.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
