' Part of the sales report form. It localizes captions from a per-form language file, applies the
' current user's permissions from the Permission table, resets the filter controls and charts,
' fills the stock-group combo from the database and maps keyboard shortcuts to toolbar actions.
' Database access goes through the shared myConn, myCmd and mySqldr objects. CleckPermission and
' SetStgroupcode each recreate these for the provider chosen by myDatabasetype and open them with
' myStrConn. SetStgroupcode writes combo entries as "code = description", and GetStgroupcode
' parses the code back out of that text. Printing and design both go through PrintData, and the
' permission check can disable those buttons or close the form.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Stimulsoft.Report
Imports System.IO
Imports System.Management
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native


Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies captions from the FHD language file, then sets the yearly-summary labels and chart
    ''' titles from myLanguage. If the file is missing it returns early, so those fixed captions are
    ''' not set either.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mFileName As String = ""
        Dim Stext As String = ""
        ' The path is the startup folder's Language subfolder plus the form name and "FHD.ns", so
        ' each form reads its own file.
        mFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(mFileName) = False Then
            Exit Sub
        End If
        Dim InpLine As String
        Dim VarLabel As String
        Dim words() As String
        Using sr As StreamReader = File.OpenText(mFileName)
            InpLine = sr.ReadLine()
            Do While InpLine IsNot Nothing
                ' Each line is comma separated. The first field is a control-kind tag, and the
                ' whole field array goes to the helper for that kind, which does the lookup and
                ' assignment.
                words = Split(InpLine, ",")
                VarLabel = Trim(words(0))
                ' Labels, buttons, check boxes, tool tips, group boxes and tab pages share one
                ' helper. Tags that match none of the branches are ignored.
                If VarLabel = "LAB" Or VarLabel = "BTN" Or VarLabel = "CHB" Or VarLabel = "TOT" Or VarLabel = "GRB" Or VarLabel = "TAB" Then
                    ShowLangText(Me, Me.TabControlFHD, Me.ToolTip, words)
                End If
                If VarLabel = "RBT" Then
                    ShowLangRadio(Me, Me.TabControlFHD, words)
                End If
                If VarLabel = "CMB" Then
                    ShowLangCombo(Me, Me.TabControlFHD, words)
                End If
                If VarLabel = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If VarLabel = "TST" Or VarLabel = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                InpLine = sr.ReadLine()
                ' VB's Trim turns Nothing into an empty string, so this one check ends the loop
                ' both at end of file and at the first blank line. Lines after a blank line are
                ' never read.
                If Trim(InpLine).Length = 0 Then
                    Exit Do
                End If
            Loop

            sr.Close()
        End Using

        ' These captions are set in code, so they are either Thai for "TH" or English for any
        ' other value, whatever the file contains.
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดขายประจำปี"
            LbTotalcost.Text = "ยอดต้นทุน"
            LbProfit.Text = "ยอดกำไร / ขาดทุน"
            LbTotalcancel.Text = "ยอดยกเลิกการขาย"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartProfit.Titles(0).Text = "สรุปยอดกำไร / ขาดทุน"
            ChartMonthlysales.Titles(0).Text = "สรุปการขายสินค้าประจำเดือน"
        Else
            LbGrandtotal.Text = "Annual Sales"
            LbTotalcost.Text = "Total Cost"
            LbProfit.Text = "Profit / Loss"
            LbTotalcancel.Text = "Sales Cancellation"
            LbSaleyear.Text = "Yearly Data"
            ChartProfit.Titles(0).Text = "Profit and Loss Summary"
            ChartMonthlysales.Titles(0).Text = "Monthly Sales Summary"
        End If

    End Sub

    ''' <summary>
    ''' Looks up the current user's row for this form and turns its Y/N flags into UI state. With no
    ''' matching row nothing changes and every button keeps its designed state.
    ''' </summary>
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves the existing shared
        ' objects in place.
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
        Dim mSql As String = ""
        Dim mFormname As String
        mFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" placeholders by position, not by name, so the two AddWithValue calls
            ' must stay in Usercode, Formname order.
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
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags are upper-cased and compared with "N" only. So "n" also disables a
                ' feature, while an empty or any other value leaves it available.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is posted rather than run directly, so it happens after the
                    ' current handler finishes instead of disposing the form mid-call.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a connection error, only shows a warning, and the permission
            ' flags keep whatever values they already held.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click

        ClearText()

    End Sub

    ''' <summary>
    ''' Returns every filter to its default. Both date ranges are set to today, and the multi-range,
    ''' stock group, tax type, sale type and seek controls are hidden. The customer-range controls
    ''' are shown, both group combos are reloaded and the first radio button of each set is checked.
    ''' </summary>
    Private Sub ClearText()

        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False

        Dim mYearnow As String = ""
        If Year(Date.Now) < 2500 Then
            mYearnow = Year(Date.Now) + 543
        Else
            mYearnow = Year(Date.Now)
        End If

        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ' Setting SelectedIndex to 0 needs at least one item in each combo, or it throws.
        ComboTaxtype.SelectedIndex = 0
        ComboSaletype.Visible = False
        ComboSaletype.SelectedIndex = 0
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0

        TxtBeginday2.DateTime = Date.Now
        TxtEndday2.DateTime = Date.Now
        TxtSrcbegin.Text = ""
        TxtSrcend.Text = ""
        TxtSrcbegin.Visible = True
        TxtSrcend.Visible = True
        LbArcodebegin2.Visible = True
        LbArcodeend2.Visible = True
        LbArgroupcode.Visible = True
        ComboArgroupcode.Visible = True

        ' Both reloads query the database, so F4 or the Clear button costs two round trips.
        SetArgroupcode()
        SetStgroupcode()

        RadioButton1.Checked = True
        RadioButton22.Checked = True

    End Sub

    ''' <summary>
    ''' Renames each series by language and replaces its points with one point whose argument is the
    ''' series label, wiping earlier report data. In the profit chart, series 0 becomes "Sales" and
    ''' series 1 "Cost". Monthly series i takes the i-th month abbreviation, so series 2 becomes
    ''' "Mar".
    ''' </summary>
    Private Sub ClearChart()
        Dim mTextSeriesName As String()
        If myLanguage = "TH" Then
            mTextSeriesName = {"ยอดขาย", "ต้นทุน"}
        Else
            mTextSeriesName = {"Sales", "Cost"}
        End If
        For i As Integer = 0 To ChartProfit.Series.Count - 1
            Dim series As Series = ChartProfit.Series(i)
            If i < mTextSeriesName.Length Then
                series.Name = mTextSeriesName(i)
            Else
                series.Name = "Unnamed"
            End If

            series.Points.Clear()
            Dim point As New SeriesPoint(mTextSeriesName(i))
            series.Points.Add(point)
        Next i
        Dim mMonthName As String()
        If myLanguage = "TH" Then
            mMonthName = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            mMonthName = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If
        For i As Integer = 0 To ChartMonthlysales.Series.Count - 1
            Dim series As Series = ChartMonthlysales.Series(i)
            If i < mMonthName.Length Then
                series.Name = mMonthName(i)
            Else
                series.Name = "Unnamed"
            End If

            series.Points.Clear()
            Dim point As New SeriesPoint(mMonthName(i))
            series.Points.Add(point)
        Next i
    End Sub

    Private Sub BtnRefreshStgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshStgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Reloads the stock-group combo with "ALL" first, then one "code = description" entry per
    ''' Stgroupcode row in code order, and selects "ALL".
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mSql As String = ""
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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            ' The Finally block restores the cursor on both success and failure.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ' The " = " separator is what GetStgroupcode searches for to recover the code.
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
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Scans the combo text backwards for "=" and keeps the text before the " = " separator.
    ''' Because it walks down to position 1, the leftmost "=" wins. For "A01 = Drinks" the "=" is at
    ''' position 5, so Mid(text, 1, 3) gives "A01". For "ALL" no "=" is found and an empty string is
    ''' returned.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        Dim mMgroupcode As String = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then
                mMgroupcode = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next i
        Return mMgroupcode
    End Function

    ''' <summary>
    ''' Enter and Down move focus to the next control and Up to the previous one by sending Tab or
    ''' Shift+Tab. Other keys fall through to the function-key shortcuts, which mirror the toolbar
    ''' actions.
    ''' </summary>
    Private Sub Frm_repsale_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then
                ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            ' And binds after =, so this tests Control together with KeyCode = L. Ctrl+L opens the
            ' language editor for this form, passing the form name through myFormParameterStrA. It
            ' is unavailable when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim f As New Frm_language
                    ' "ORG" places the dialog at the stored screen position and "FHD" centers it.
                    ' Other sizes keep the dialog's own start position.
                    If myFormSize = "ORG" Then
                        f.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        f.StartPosition = FormStartPosition.CenterScreen
                    End If
                    f.ShowDialog()
                    ' A form shown with ShowDialog is not disposed when closed, so it is disposed
                    ' here explicitly.
                    f.Dispose()
                End If
            End If
        End If

    End Sub

    Private Sub Frm_repsale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Return character after KeyDown has already turned Enter into a Tab, so the
        ' focused control does not also act on it.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' "P" and "D" are the print and design modes of PrintData, the same letters that F5 and F6
    ''' pass.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub


End Class
