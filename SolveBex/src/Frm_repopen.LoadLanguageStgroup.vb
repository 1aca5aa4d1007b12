' Sets up a report-options form for stock requisitions: on load it applies translated captions,
' checks the current user's rights for this form in the Permission table, sizes the layout and
' resets the criteria fields. Database work goes through the shared myConn, myCmd and mySqldr
' objects, which each query method here recreates for the provider chosen by myDatabasetype and
' closes before returning. SetLanguage runs before the permission check because it loads
' mErrorMsg, the prefix of the error dialogs here. The group combo is filled with "code =
' description" items, and GetStgroupcode relies on that format to pull the code back out.
Imports System.IO
Imports System.Globalization
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Office.Interop
Imports DevExpress.XtraCharts

Partial Public Class Frm_repopen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps run in a fixed order: the language file is created for the form's controls, then
    ''' read back so captions and messages are in place; mFormtext keeps the title after
    ''' translation; the permission check may queue a close; the layout is set before ClearText
    ''' resets the criteria.
    ''' </summary>
    Private Sub Frm_repopen_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        mFormtext = MyBase.Text
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
        If myVersion = "SS" Then RadioButton18.Visible = False
    End Sub
    ''' <summary>
    ''' Only "ORG" and "FHD" change the layout; any other value keeps the designer size. The FHD
    ''' layout also shows the statistics tab, fills the year box, blanks the charts and sets their
    ''' captions.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 497)
            GroupBox1.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(8, 768)
            GroupBox1.Size = New Size(510, 750)
            ' Adds 543 to the year unless the clock already reports a year of 2500 or more, so
            ' 2024 becomes 2567 while 2567 is kept as it is.
            If DateTime.Now.Year < 2500 Then
                TxtSaleyear.Text = DateTime.Now.Year + 543
            Else
                TxtSaleyear.Text = DateTime.Now.Year
            End If
            Call ClearChart()
            Call SetLanguageFHD()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns line by line; each line is split on commas and its first
    ''' field selects which helper applies it. A missing file leaves the designer texts and the
    ''' message variables unchanged.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mSourestr, mStrx As String
        Dim mArrstr() As String
        Dim objReader As StreamReader
        Dim mlangfilename As String = Application.StartupPath & _
                                    "\Language\" & Me.Name & ".ns"

        If IO.File.Exists(mlangfilename) = False Then
            Exit Sub
        End If

        objReader = File.OpenText(mlangfilename)
        Try
            ComboStgroupcode.Items.Clear()
            mSourestr = objReader.ReadLine

            Do Until mSourestr Is Nothing
                mArrstr = Split(mSourestr, ",")
                mStrx = Trim(mArrstr(0))
                If mStrx = "LAB" Or mStrx = "BTN" Or mStrx = "CHB" Or mStrx = "TOT" Or mStrx = "GRB" Or mStrx = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mArrstr)
                End If
                If mStrx = "RBT" Then Call ShowLangRadio(Me, TabControl, mArrstr)
                If mStrx = "CMB" Then Call ShowLangCombo(Me, TabControl, mArrstr)
                If mStrx = "FRM" Then Call ShowLangForm(Me, mArrstr)
                If mStrx = "TST" Or mStrx = "TSP" Then Call ShowLangToolStrip(Me, mArrstr)
                If mStrx = "MSG" Then
                    ' MSG lines use their second field to pick which message variable to fill
                    ' (WAN, NFD or ERR); any other kind is ignored.
                    If mArrstr(1) = "WAN" Then mWarningMsg = ShowLangMSG(mArrstr(1), mArrstr)
                    If mArrstr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mArrstr(1), mArrstr)
                    If mArrstr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mArrstr(1), mArrstr)
                End If

                mSourestr = objReader.ReadLine
                ' Reading stops at the first blank line, so entries after it are never applied;
                ' Trim of Nothing gives an empty string in VB, so this also ends the loop at end
                ' of file.
                If Trim(mSourestr).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        Finally
            If Not (objReader Is Nothing) Then DirectCast(objReader, IDisposable).Dispose()
        End Try
    End Sub
    Private Sub SetLanguageFHD()
        ' Any language value other than "TH" gets the English texts. Each chart must already have
        ' at least one title, since Titles(0) is set directly.
        If myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotaldoc.Text = "จำนวนเอกสารการเบิกสินค้าประจำปี"
            LbTotalall.Text = "ยอดเงินการเบิกสินค้าประจำปี"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            CType(ChartYearSummary.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปยอดเงินการเบิกสินค้าประจำปี"
            CType(ChartYearSummarybytype.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปยอดเงินการเบิกสินค้าประจำปีตามประเภทการเบิก"
        Else
            TabPage4.Text = "Statistical Data"
            LbTotaldoc.Text = "Total Documents"
            LbTotalall.Text = "Stock Requisition Amount"
            LbSaleyear.Text = "Yearly Data"
            CType(ChartYearSummary.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual Stock Requisition Amount By Months"
            CType(ChartYearSummarybytype.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual Stock Requisition Amount By Types"
        End If
    End Sub
    ''' <summary>
    ''' Looks up the row for the current user and this form name; with no row the toolbar stays as
    ''' designed and the form opens. "N" in Canprint or Candesign disables the matching button, and
    ''' "N" in Canopen closes the form.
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
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mFormname As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position, so the two ? markers rely on Usercode being
            ' added before Formname; the other providers match the @ names.
            If myDatabasetype = 0 Then
                mSql = "Select * From Permission Where Usercode=? "
                mSql = mSql & "And Formname=?"
            Else
                mSql = "Select * From Permission Where Usercode=@Usercode "
                mSql = mSql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                Dim mParam As Object = .CreateParameter
                mParam.ParameterName = "@Usercode"
                mParam.Value = "" & myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter
                mParam.ParameterName = "@Formname"
                mParam.Value = "" & mFormname
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read; HasRows tells whether there was one.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is posted with BeginInvoke because this runs inside the Load
                    ' handler, so the form closes once Load has finished.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus to the next control and Up to the previous one by sending Tab or
    ''' Shift+Tab; F4 clears, F5 prints ("P"), F6 designs ("D"), F9 closes and F12 toggles the title
    ''' through SwitchMode.
    ''' </summary>
    Private Sub Frm_repopen_KeyDown(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mLang As New Frm_language
                If myFormSize = "ORG" Then
                    mLang.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mLang.StartPosition = FormStartPosition.CenterScreen
                End If
                mLang.ShowDialog()
                mLang.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_repopen_KeyPress(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the key that KeyDown already turned into Tab is not also typed
        ' into the focused control.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns the criteria to the first option: the date range is shown with today in both boxes,
    ''' every other input is hidden and emptied, and the progress bar is reset. The location and
    ''' group lists are reloaded from the database on each call.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtBeginday.DateTime = DateTime.Now
        TxtEndday.DateTime = DateTime.Now
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ' The year box shows the year plus 543, e.g. 2024 gives 2567, except when the language is
        ' EN and the system culture is en-GB, where the plain year is used.
        TxtYear.Text = DateTime.Now.Year + 543
        If myLanguage = "EN" Then
            Dim strCultureSys As String = CultureInfo.CurrentCulture.ToString
            If strCultureSys = "en-GB" Then
                TxtYear.Text = Year(DateTime.Now)
            End If
        End If

        Call SetLocationcode()
        Call SetStgroupcode()
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Visible = False
        ComboLocationcode.Visible = False
        BtnLocationrefresh.Visible = False
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False

        ProgressBar.Value = 0
        TxtBeginday.Focus()

    End Sub
    ''' <summary>
    ''' Gives each chart series a single empty point so the charts show before any data is loaded.
    ''' </summary>
    Private Sub ClearChart()
        Dim mArrstr() As String
        Dim mStr1() As String = {"OC1", "OC2", "OC3", "OC4", "OC5"}
        Dim mPointSum As SeriesPoint
        Dim RotateS As Series
        Dim X As Integer = 0
        Dim Y As Integer = 0

        mArrstr = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                   "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}

        ' The month label is taken by series index, so the first series gets Jan, the second Feb,
        ' and so on.
        For X = 0 To ChartYearSummary.Series.Count - 1
            RotateS = ChartYearSummary.Series(X)
            RotateS.Points.Clear()
            mPointSum = New SeriesPoint(mArrstr(X))
            RotateS.Points.Add(mPointSum)
        Next

        ' Type series get the names OC1 to OC5 in order; any series beyond the fifth is named
        ' Unnamed.
        For Y = 0 To ChartYearSummarybytype.Series.Count - 1
            RotateS = ChartYearSummarybytype.Series(Y)
            If Y < mStr1.Length Then
                RotateS.Name = mStr1(Y)
            Else
                RotateS.Name = "Unnamed"
            End If
            RotateS.Points.Clear()
            mPointSum = New SeriesPoint(RotateS.Name)
            RotateS.Points.Add(mPointSum)
        Next
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, _
                 ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub BtnStgrouprefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStgrouprefresh.Click
        Call SetStgroupcode()
    End Sub
    ''' <summary>
    ''' Fills the group combo with ALL followed by one "code = description" item per Stgroupcode row
    ''' in code order, then selects ALL.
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
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Stgroupcode Order By Stgroupcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & _
                                        " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
            myConn.Close()
            ' Exit Sub inside Try still runs the Finally block, so the wait cursor is reset on
            ' success as well as on error.
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()

        Finally
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text before the leftmost '=' in the combo text, minus the space before it; e.g.
    ''' "A01 = Tools" has '=' at position 5, so Mid(text, 1, 3) gives "A01". The loop walks down
    ''' from the second-to-last character and overwrites the result on each match, so the leftmost
    ''' match wins. ALL, or any text without '=', returns an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mItemno As Integer = 0
        GetStgroupcode = ""
        For mItemno = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mItemno, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mItemno - 2)
            End If
        Next mItemno
    End Function
    Private Sub BtnLocationrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocationrefresh.Click
        Call SetLocationcode()
    End Sub
End Class
