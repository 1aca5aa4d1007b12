' Runs the setup and filter side of the stock-transfer report form: loading per-form label text
' from a language file, fixed Thai or English texts for the statistics tab, the user's permission
' check, resetting the filter controls and charts, filling the location and stock-group combo
' boxes, and keyboard shortcuts. Every database routine picks a provider from
' myModule.myDatabasetype, opens the shared myConn with myStrConn, runs the query through myCmd
' into mySqldr and closes the connection. ClearText calls SetLocationcode and SetStgroupcode, so a
' reset always reloads both combos, and GetLocationcode and GetStgroupcode read the codes back out
' of the text those two routines write.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder line by line, splits each line
    ''' on commas and hands it to a helper chosen by the tag in the first field. If the file is
    ''' missing, the form keeps its designer text.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strFormFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(strFormFile) Then
            Return
        End If

        Dim SR As System.IO.StreamReader
        Dim strRead As String
        Dim Language() As String
        Dim strCom As String
        SR = System.IO.File.OpenText(strFormFile)
        Try
            strRead = SR.ReadLine
            ' Reading stops at end of file or at the first blank line, because VB's Trim turns a
            ' Nothing line into an empty string. Any lines after a blank line are ignored.
            Do While (Not strRead Is Nothing)
                Language = Split(strRead, ",")
                strCom = Trim(Language(0))
                If strCom = "LAB" Or strCom = "BTN" Or strCom = "CHB" Or strCom = "TOT" Or strCom = "GRB" Or strCom = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, Language)
                End If
                If strCom = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl, Language)
                End If
                If strCom = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl, Language)
                End If
                If strCom = "FRM" Then
                    ShowLangForm(Me, Language)
                End If
                If strCom = "TST" Or strCom = "TSP" Then
                    ShowLangToolStrip(Me, Language)
                End If
                ' For MSG lines the second field is the key, such as ADD, DEL or ERR, and it picks
                ' which message field receives the text. mErrorMsg set here becomes the prefix of
                ' the error boxes shown by the database routines.
                If strCom = "MSG" Then
                    If Language(1) = "ADD" Then mAddMsg = ShowLangMSG(Language(1), Language)
                    If Language(1) = "EDT" Then mEditMsg = ShowLangMSG(Language(1), Language)
                    If Language(1) = "DEL" Then mDeleteMsg = ShowLangMSG(Language(1), Language)
                    If Language(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(Language(1), Language)
                    If Language(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(Language(1), Language)
                    If Language(1) = "DUP" Then mDupMsg = ShowLangMSG(Language(1), Language)
                    If Language(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Language(1), Language)
                    If Language(1) = "ERR" Then mErrorMsg = ShowLangMSG(Language(1), Language)
                End If
                strRead = SR.ReadLine
                If Trim(strRead).Length = 0 Then Exit Do
            Loop
            SR.Close()
        Finally
            If Not SR Is Nothing Then
                DirectCast(SR, IDisposable).Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets fixed captions for the statistics tab and the two charts: Thai when myModule.myLanguage
    ''' is "TH", English for any other value. Each chart needs at least one title, because Titles(0)
    ''' is written.
    ''' </summary>
    Private Sub SetLanguageFHD()
        If myModule.myLanguage = "TH" Then
            TabPage4.Text = "ข้อมูลเชิงสถิติ"
            LbTotaldoc.Text = "จำนวนเอกสารการโอนคลัง"
            LbTotalcode.Text = "จำนวนคลังสินค้าทั้งหมด"
            LbSaleyear.Text = "ข้อมูลประจำปี"

            ChartYearTransferdoc.Titles(0).Text = "จำนวนเอกสารการโอนคลังประจำปี"
            ChartTop5ProductTr.Titles(0).Text = "สรุป 5 อันดับสินค้าที่มีการโอนคลัง"
        Else
            TabPage4.Text = "Statistical Data"
            LbTotaldoc.Text = "Total Documents"
            LbTotalcode.Text = "Total Locationcode"
            LbSaleyear.Text = "Yearly Data"

            ChartYearTransferdoc.Titles(0).Text = "Annual Stock Transfer Documents By Months"
            ChartTop5ProductTr.Titles(0).Text = "Top 5 Most Transferred Products"
        End If
    End Sub

    ''' <summary>
    ''' Looks up the Permission row for the current user and this form's name, then applies its
    ''' Canopen, Canprint and Candesign flags.
    ''' </summary>
    Private Sub CleckPermission()
        ' Provider codes: 0 is OleDb, 1 is SQL Server and 2 is MySQL. A fresh command object is
        ' created on each call, so parameters from an earlier query are not carried over.
        Select Case myModule.myDatabasetype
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

        Dim StrSS As String = ""
        Dim StrForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim StrMark1 As String = "@Usercode"
            Dim StrMark2 As String = "@Formname"
            ' OleDb uses positional "?" placeholders and ignores parameter names. The two
            ' AddWithValue calls below must therefore stay in the same order as Usercode and
            ' Formname in the SQL.
            If myModule.myDatabasetype = 0 Then
                StrMark1 = "?"
                StrMark2 = "?"
            End If
            StrSS = "Select * From Permission Where Usercode=" & StrMark1 & " "
            StrSS = StrSS & "And Formname=" & StrMark2
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSS
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", StrForm & "")
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If no row exists, nothing is disabled and the
            ' form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Only the exact value "N", after upper-casing, restricts an action. The close is
                ' queued with BeginInvoke so the form closes after the current event, such as
                ' Load, has finished, not in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the filters back to the default date-range mode: only the begin and end date pickers
    ''' are shown, both set to today, and the other filter inputs are hidden. It reloads both combo
    ''' boxes and checks RadioButton1.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbYear.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = False

        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtYear.Visible = False

        Dim StrYear As String = ""
        ' Years below 2500 are treated as Gregorian and converted to the Buddhist Era by adding
        ' 543, so 2024 becomes 2567. A year already in Buddhist Era from a Thai system calendar is
        ' used as it is.
        If Year(Date.Now) < 2500 Then
            StrYear = Year(Date.Now) + 543
        Else
            StrYear = Year(Date.Now)
        End If
        TxtYear.Text = StrYear

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False

        BtnRefreshLocation.Visible = False
        BtnRefreshgroup.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False

        ProgressBar.Visible = True
        ProgressBar.Value = 0

        SetLocationcode()
        SetStgroupcode()

        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Resets the charts to placeholder points. Each series of the yearly chart gets one point
    ''' labelled with the month at the same index, so that chart can have at most twelve series.
    ''' </summary>
    Private Sub ClearChart()
        Dim Months() As String = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        For c As Integer = 0 To ChartYearTransferdoc.Series.Count - 1
            Dim seriesreceive As Series = ChartYearTransferdoc.Series(c)
            seriesreceive.Points.Clear()
            Dim friday0 As New SeriesPoint(Months(c))
            seriesreceive.Points.Add(friday0)
        Next

        ' The top-five chart series are renamed ST1 to ST5 in order, and each gets one point
        ' labelled with its new name.
        Dim SeriesName() As String = New String(4) {"ST1", "ST2", "ST3", "ST4", "ST5"}
        For d As Integer = 0 To ChartTop5ProductTr.Series.Count - 1
            Dim series2 As Series = ChartTop5ProductTr.Series(d)

            If d < SeriesName.Length Then
                series2.Name = SeriesName(d)
            Else
                series2.Name = "Unnamed"
            End If

            series2.Points.Clear()
            Dim points As New SeriesPoint(SeriesName(d))
            series2.Points.Add(points)
        Next

    End Sub

    Private Sub BtnRefreshgroup_Click(sender As Object, e As EventArgs) Handles BtnRefreshgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills ComboStgroupcode with "ALL" and then one "code = description" item per stock group,
    ''' ordered by code, and selects "ALL". On a database error the message is shown and the combo
    ''' keeps whatever it had loaded.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim strSS As String = ""
        Select Case myModule.myDatabasetype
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

        ' Builds a second connection of the same provider, replacing the one above, while the
        ' command from the first Select Case is kept.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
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

            strSS = "Select * From Stgroupcode Order by Stgroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSS
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Takes the code back out of a "code = description" item. The text is scanned from its
    ''' second-to-last character down to the first, and the last "=" found, which is the leftmost
    ''' one, wins. Its position minus 2 characters is kept, dropping the space before the "=".
    ''' Example: for "A01 = Tools", "=" is at position 5, so Mid(text, 1, 3) gives "A01". "ALL" has
    ''' no "=", so it returns an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim I As Integer = 0
        Dim strID As String = ""
        For I = (ComboStgroupcode.Text).Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, I, 1) = "=" Then
                strID = Mid(ComboStgroupcode.Text, 1, I - 2)
            End If
        Next
        Return strID
    End Function

    Private Sub BtnRefreshLocation_Click(sender As Object, e As EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    ''' <summary>
    ''' Same steps as SetStgroupcode, using the Locationcode table to fill ComboLocationmain with
    ''' "ALL" followed by "code = description" items.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim strSS As String = ""
        Select Case myModule.myDatabasetype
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

        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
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

            strSS = "Select * From Locationcode Order by Locationcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSS
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            Do While mySqldr.Read()
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboLocationmain.Items.Count > 0 Then
                ComboLocationmain.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing as GetStgroupcode, applied to ComboLocationmain. "ALL" or text without "="
    ''' gives an empty string, and "W1 = Main" gives "W1".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim I As Integer = 0
        Dim strID As String = ""
        For I = (ComboLocationmain.Text).Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, I, 1) = "=" Then
                strID = Mid(ComboLocationmain.Text, 1, I - 2)
            End If
        Next
        Return strID
    End Function

    ''' <summary>
    ''' Enter and Down move focus forward as Tab does, and Up moves it back with Shift+Tab. F4
    ''' resets the filters, F5 calls PrintData("P"), F6 calls PrintData("D") and F9 closes the form.
    ''' </summary>
    Private Sub Frm_reptransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        Else
            If e.KeyCode = Keys.Down Then
                SendKeys.SendWait("{Tab}")
            Else
                If e.KeyCode = Keys.Up Then
                    SendKeys.SendWait("+{Tab}")
                Else
                    If e.KeyCode = Keys.F4 Then ClearText()
                    If e.KeyCode = Keys.F5 Then PrintData("P")
                    If e.KeyCode = Keys.F6 Then PrintData("D")
                    If e.KeyCode = Keys.F9 Then Me.Close()
                    ' Ctrl+L opens the language editor for this form, except when myVersion is
                    ' "SS". The form name is passed to it through myFormParameterStrA. With
                    ' myFormSize "ORG" the dialog is placed at myScreenX and myScreenY, and with
                    ' "FHD" it is centred on the screen.
                    If e.Control And e.KeyCode = Keys.L Then
                        If Not myVersion = "SS" Then
                            myFormParameterStrA = Me.Name
                            Dim Dialog As New Frm_language
                            If myFormSize = "ORG" Then
                                Dialog.Location = New Point(myScreenX, myScreenY)
                            End If
                            If myFormSize = "FHD" Then
                                Dialog.StartPosition = FormStartPosition.CenterScreen
                            End If
                            Dialog.ShowDialog()
                            Dialog.Dispose()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, after KeyDown has already turned the key into a Tab,
    ''' so it is not passed on to the focused control.
    ''' </summary>
    Private Sub Frm_reptransfer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same action as F5.
    ''' </summary>
    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

End Class
