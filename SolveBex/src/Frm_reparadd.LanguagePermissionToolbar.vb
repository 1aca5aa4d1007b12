' Supports a date-range report form for debit notes. It applies translated captions from per-form
' language files and sets fixed yearly-summary captions chosen by the current language. It checks
' the current user's rights for this form in a Permission table, using the shared connection,
' command and reader, and disables printing or design or closes the form. Keyboard shortcuts and
' toolstrip buttons share the clear, print and design routines. It also resets the filter inputs
' and the two monthly charts.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Object
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads a comma-separated file named after the form from the Language folder under the startup
    ''' path. The first field of each line is a tag that selects the helper, and the whole field
    ''' array is passed on. If the file is absent, the controls keep their design-time text.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFile) Then Exit Sub

        Using mReader As System.IO.StreamReader = System.IO.File.OpenText(mFile)
            Dim mRecord As String
            Dim mFields() As String
            Dim mTrimmedFields As String

            mRecord = mReader.ReadLine
            ' The three combo boxes are emptied before reading, so that CMB lines refill them
            ' instead of adding to items already there.
            ComboTaxtype.Items.Clear()
            ComboSaletype.Items.Clear()
            ComboLocationmain.Items.Clear()

            Do Until mRecord Is Nothing
                mFields = Split(mRecord, ",")
                mTrimmedFields = Trim(mFields(0))

                ' Labels, buttons, check boxes, tooltips, group boxes and tabs share one helper,
                ' which also receives TabControl and ToolTip.
                If mTrimmedFields = "LAB" Or mTrimmedFields = "BTN" Or mTrimmedFields = "CHB" Or mTrimmedFields = "TOT" Or mTrimmedFields = "GRB" Or mTrimmedFields = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mFields)
                End If
                If mTrimmedFields = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mFields)
                End If
                If mTrimmedFields = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mFields)
                End If
                If mTrimmedFields = "FRM" Then
                    Call ShowLangForm(Me, mFields)
                End If
                If mTrimmedFields = "TST" Or mTrimmedFields = "TSP" Then
                    Call ShowLangToolStrip(Me, mFields)
                End If
                ' MSG lines change no control. The second field picks which message string is
                ' stored: WAN, NFD or ERR. mErrorMsg is later used as the prefix of the exception
                ' text shown by CleckPermission.
                If mTrimmedFields = "MSG" Then
                    If mFields(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(mFields(1), mFields)
                    End If
                    If mFields(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mFields(1), mFields)
                    End If
                    If mFields(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mFields(1), mFields)
                    End If
                End If

                mRecord = mReader.ReadLine
                ' Reading stops at the end of the file or at the first blank line. At the end,
                ' ReadLine returns Nothing and VB's Trim turns that into an empty string, so this
                ' test also ends the loop. Any lines after a blank line are ignored.
                If Trim(mRecord).Length = 0 Then Exit Do
            Loop
            mReader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Parses the same way as SetLanguage, but reads the file with the FHD suffix and targets
    ''' TabControlFHD. It does not clear the combos and has no MSG branch, so message strings come
    ''' only from SetLanguage.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mCount As Integer = 0
        Dim mPlace As String = ""
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        If Not System.IO.File.Exists(mFile) Then Exit Sub

        Using mReader As System.IO.StreamReader = System.IO.File.OpenText(mFile)
            Dim mRecord As String
            Dim mFields() As String
            Dim mTrimmedFields As String

            mRecord = mReader.ReadLine
            Do Until mRecord Is Nothing
                mFields = Split(mRecord, ",")
                mTrimmedFields = Trim(mFields(0))

                If mTrimmedFields = "LAB" Or mTrimmedFields = "BTN" Or mTrimmedFields = "CHB" Or mTrimmedFields = "TOT" Or mTrimmedFields = "GRB" Or mTrimmedFields = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, mFields)
                End If
                If mTrimmedFields = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, mFields)
                End If
                If mTrimmedFields = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, mFields)
                End If
                If mTrimmedFields = "FRM" Then
                    Call ShowLangForm(Me, mFields)
                End If
                If mTrimmedFields = "TST" Or mTrimmedFields = "TSP" Then
                    Call ShowLangToolStrip(Me, mFields)
                End If

                mRecord = mReader.ReadLine
                If Trim(mRecord).Length = 0 Then Exit Do
            Loop
            mReader.Close()
        End Using

        ' These fixed captions are set after the file is read, so they replace any matching file
        ' entries. Only "TH" selects Thai, and any other value gives English. Each chart must
        ' already have at least one title for Titles(0).
        If myLanguage = "TH" Then
            LbCountdocno.Text = "จำนวนใบเพิ่มหนี้ประจำปี"
            LbTotalall.Text = "ยอดเงินใบเพิ่มหนี้ประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
            ChartMonthlycount.Titles(0).Text = "สรุปจำนวนใบเพิ่มหนี้ประจำปี"
            ChartMonthlyamount.Titles(0).Text = "สรุปยอดเงินใบเพิ่มหนี้ประจำปี"
        Else
            LbCountdocno.Text = "Annual Debit Note Count"
            LbTotalall.Text = "Total Annual Debit Note Amount"
            LbYear.Text = "Yearly Data"
            ChartMonthlycount.Titles(0).Text = "Annual Debit Note Count Summary"
            ChartMonthlyamount.Titles(0).Text = "Annual Debit Note Amount Summary"
        End If

    End Sub
    ''' <summary>
    ''' Picks the provider from myDatabasetype: 0 gives OleDb, 1 gives SQL Server and 2 gives MySQL.
    ''' Any other value leaves myConn and myCmd as they already were.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mStr As String = ""
        Dim mFormname As String = Me.Name
        Dim mUserMark As String = "@Usercode"
        Dim mFormMark As String = "@Formname"
        ' OleDb uses positional ? placeholders, so for it the parameter names are not matched.
        ' Values bind in the order they are added, user code first and form name second, and
        ' reordering the Add calls would swap them.
        If myDatabasetype = 0 Then
            mUserMark = "?"
            mFormMark = "?"
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            mStr = "Select * From Permission Where Usercode=" & mUserMark & " "
            mStr = mStr + "And Formname=" & mFormMark

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                ' Concatenating "" turns a Nothing user code into an empty string before it is
                ' bound.
                mParam.Value = myUserCode & ""
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mFormname
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            ' Only the first returned row is read. If the same user and form appear twice, the
            ' first row decides.
            mySqldr.Read()

            If mySqldr.HasRows = True Then

                ' Values are uppercased, so "n" and "N" both deny. Any other value, including an
                ' empty one, leaves the matching item enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is queued with BeginInvoke, so it runs after the current handler returns
                ' instead of inside it.
                If mCanopen = "N" Then myConn.Close() : Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If

            ' When no row matches, nothing is disabled and the form stays open.
            myConn.Close()

        Catch ex As Exception
            ' A failure to connect or query shows the localized error prefix plus the exception
            ' message. No permission is applied in that case.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up moves it back with Shift+Tab. The
    ''' function keys map to clear, print, design, close and the mode switch.
    ''' </summary>
    Private Sub Frm_reparadd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' These are the same codes the Print and Design toolstrip buttons pass, so a key and
            ' its button behave alike.
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim frmLang As New Frm_language

                If myFormSize = "ORG" Then
                    frmLang.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    frmLang.StartPosition = FormStartPosition.CenterScreen
                End If
                frmLang.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                frmLang.Dispose()

            End If


        End If
    End Sub
    Private Sub Frm_reparadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled, so it is not also delivered as a keystroke after
        ' KeyDown has turned Enter into Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns the filter to its first option. Both dates are set to today and shown. The code
    ''' range, tax type, sale type and location inputs are hidden. Combos return to their first item
    ''' when they have items. Locations are reloaded through SetLocationcode and the progress bar is
    ''' reset.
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

        LbArcodeBegin.Visible = False
        TxtMultibegin.Visible = False
        BtnMultiBegincode.Visible = False
        LbArcodeEnd.Visible = False
        TxtMultiend.Visible = False
        BtnMultiEndcode.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        ComboTaxtype.Visible = False
        LbSaletype.Visible = False
        ComboSaletype.Visible = False
        LbLocationmain.Visible = False
        ComboLocationmain.Visible = False
        BtnRefreshLocation.Visible = False
        If ComboSaletype.Items.Count > 0 Then ComboSaletype.SelectedIndex = 0
        If ComboTaxtype.Items.Count > 0 Then ComboTaxtype.SelectedIndex = 0
        Call SetLocationcode()
        ProgressBar.Value = 0
        TxtBeginday.Focus()

    End Sub
    ''' <summary>
    ''' Renames each series of both charts to a month abbreviation in the current language. Each
    ''' series is left with a single point whose argument is that month; for example, series 2
    ''' becomes "Mar" with one point "Mar", or "มี.ค" in Thai.
    ''' </summary>
    Private Sub ClearChart()
        Dim months() As String
        If myLanguage = "TH" Then
            months = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            months = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        For i As Integer = 0 To ChartMonthlycount.Series.Count - 1
            Dim mSeries As Series = ChartMonthlycount.Series(i)

            If (i < months.Length) Then
                mSeries.Name = months(i)
            Else
                mSeries.Name = "Unnamed"
            End If

            ' Existing points are removed first, so repeated calls leave exactly one point per
            ' series.
            mSeries.Points.Clear()
            Dim point1 As New SeriesPoint(months(i))
            mSeries.Points.Add(point1)
        Next

        For i As Integer = 0 To ChartMonthlyamount.Series.Count - 1
            Dim mSeries As Series = ChartMonthlyamount.Series(i)

            If (i < months.Length) Then
                mSeries.Name = months(i)
            Else
                mSeries.Name = "Unnamed"
            End If

            mSeries.Points.Clear()
            Dim point1 As New SeriesPoint(months(i))

            mSeries.Points.Add(point1)
        Next

    End Sub
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same "P" code as F5, so the button and the key print alike.
    ''' </summary>
    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    ''' <summary>
    ''' Same "D" code as F6. This button is disabled when Candesign is N.
    ''' </summary>
    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
