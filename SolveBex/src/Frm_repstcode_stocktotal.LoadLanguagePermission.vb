' Sets up the stock-total report form when it opens and resets its criteria panel. On load the
' form calls CreateLanguageFileNoGrid and applies its language file, checks the current user's
' rights for Frm_repstcode in the Permission table, lays itself out for the configured screen size
' and then fills the default criteria. Shared state such as myConn, myCmd, mySqldr, myLanguage,
' myFormSize and myDatabasetype drives these choices. Message strings read from the language file,
' such as mErrorMsg, are used later by the permission check. The Clear button and the stock group
' refresh button reuse the same reset and lookup routines.
Imports System.IO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters. SetLanguage runs before CleckPermission, so mErrorMsg already holds its
    ''' translated text if the connection fails. mFormtext records the title after translation.
    ''' Formsizemode runs before ClearText, so the FHD sale year and charts are set before the
    ''' criteria are reset.
    ''' </summary>
    Private Sub Frm_repstcode_stocktotal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, Me.TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()
        'ตรวจสอบความถูกต้อง
        If myVersion = "SS" Then
            ' When myVersion is "SS", these two report choices are hidden. They stay visible for
            ' any other value.
            RadioButton17.Visible = False
            RadioButton18.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Only the values ORG and FHD change the layout; any other myFormSize leaves the designer
    ''' size. FHD enlarges the form, shows the extra tab, fills the sale year, resets both charts
    ''' and then applies their captions.
    ''' </summary>
    Private Sub Formsizemode()

        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            Me.ProgressBar.Location = New System.Drawing.Point(8, 497)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            Me.ProgressBar.Location = New System.Drawing.Point(8, 768)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 756)
            ' Years below 2500 get 543 added, so 2024 shows as 2567. A year already at or above
            ' 2500 is used as it stands. ClearText applies the same rule.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub
    ''' <summary>
    ''' Reads StartupPath\Language\&lt;form name&gt;.ns line by line. Each line is split on commas,
    ''' and field 0 is a tag that selects which helper applies the rest of the fields. If the file
    ''' is missing, the designer text is kept and the message variables keep their earlier values.
    ''' </summary>
    Private Sub SetLanguage()
        Dim objStreamReader As StreamReader
        Dim strLine, strlbtext, strStyletext As String
        Dim filelng As String
        Dim strWork() As String
        filelng = System.Windows.Forms.Application.StartupPath & "\" & "Language" & "\" & Me.Name & ".ns"
        If Not File.Exists(filelng) Then

        Else
            objStreamReader = File.OpenText(filelng)
            ' ComboPricetype is emptied before the file is read. ClearText later selects index 0,
            ' so the language lines must leave at least one item in it.
            Try

                ''Create a list for Combo  from language file
                ComboPricetype.Items.Clear()
                strLine = objStreamReader.ReadLine()
                While Not strLine Is Nothing
                    strWork = Split(strLine, ",")
                    strStyletext = Trim(strWork(0))
                    ' These six tags share one helper that also receives the ToolTip. RBT, CMB,
                    ' FRM and TST/TSP each go to their own helper.
                    If strStyletext = "LAB" Or strStyletext = "BTN" Or strStyletext = "CHB" Or strStyletext = "TOT" Or strStyletext = "GRB" Or strStyletext = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, strWork)
                    End If
                    If strStyletext = "RBT" Then
                        ShowLangRadio(Me, TabControl, strWork)
                    End If
                    If strStyletext = "CMB" Then
                        ShowLangCombo(Me, TabControl, strWork)
                    End If
                    If strStyletext = "FRM" Then
                        ShowLangForm(Me, strWork)
                    End If
                    If strStyletext = "TST" Or strStyletext = "TSP" Then
                        ShowLangToolStrip(Me, strWork)
                    End If
                    If strStyletext = "MSG" Then
                        ' For MSG lines, field 1 names the message and chooses which form variable
                        ' receives the text. For example, a line starting MSG,ERR sets mErrorMsg.
                        ' An unrecognised key is ignored.
                        If strWork(1) = "ADD" Then mAddMsg = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "EDT" Then mEditMsg = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "DUP" Then mDupMsg = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strWork(1), strWork)
                        If strWork(1) = "ERR" Then mErrorMsg = ShowLangMSG(strWork(1), strWork)
                    End If
                    strLine = objStreamReader.ReadLine()
                    ' Reading stops at the first blank or whitespace-only line, so any entries
                    ' after it are never applied.
                    If Trim(strLine).Length = 0 Then Exit While
                End While
                objStreamReader.Close()
            Finally
                ' The Finally block disposes the reader even when a helper throws partway through
                ' the file.
                If Not objStreamReader Is Nothing Then CType(objStreamReader, IDisposable).Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' A myLanguage of "TH" gets Thai captions and any other value gets English. Each chart must
    ''' already have at least one title, because Titles(0) is set directly.
    ''' </summary>
    Private Sub SetLanguageFHD()
        If myLanguage = "TH" Then
            Me.TabPage4.Text = "ข้อมูลเชิงสถิติ"
            Me.LbTotalstock.Text = "จำนวนสินค้าทั้งหมด"
            Me.LbTotalcutY.Text = "จำนวนสินค้าที่ตัดสต็อก"
            Me.LbTotalcutN.Text = "จำนวนสินค้าทั้งหมดที่ไม่ตัดสต็อก"
            Me.LbSaleyear.Text = "ข้อมูลประจำปี"
            Me.ChartTopsaleProductCount.Titles(0).Text = "สรุป 5 อันดับสินค้าขายดี (จำนวนที่ขาย)"
            Me.ChartTopsaleProductAmount.Titles(0).Text = "สรุป 5 อันดับสินค้าขายดี (มูลค่าที่ขาย)"
        Else
            Me.TabPage4.Text = "Statistical Data"
            Me.LbTotalstock.Text = "Total Product"
            Me.LbTotalcutY.Text = "Total Stock-Deducted Product"
            Me.LbTotalcutN.Text = "Total Non-Stock Deducted Product"
            Me.LbSaleyear.Text = "Yearly Data"
            Me.ChartTopsaleProductCount.Titles(0).Text = "Top 5 Best-Selling Products (By Quantity Sold)"
            Me.ChartTopsaleProductAmount.Titles(0).Text = " Top 5 Best-Selling Products (By Sales Revenue)"
        End If

    End Sub
    ''' <summary>
    ''' Picks the connection and command classes from myDatabasetype: 0 is OleDb, 1 is SqlClient and
    ''' 2 is MySQL. Any other value leaves myConn and myCmd as they were. It then looks up the
    ''' Permission row for myUserCode and the form name Frm_repstcode.
    ''' </summary>
    Private Sub CleckPermission()
        'ตรวจสอบสิทธิเรียกใช้งาน
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim strwork As String = ""
        Dim tablename As String = "Frm_repstcode"
        Try
            With myConn
                ' An open connection is closed first, because ADO.NET allows ConnectionString to
                ' change only while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses a positional ? marker while the others use the named @Usercode. The
            ' single parameter is added in both cases, and OleDb binds it by position, so its name
            ' has no effect there.
            strwork = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            strwork = strwork & "And Formname='" & tablename & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strwork
                .Connection = myConn
                .Parameters.Clear()
                Dim prmUsercode As Object = .CreateParameter()
                prmUsercode.ParameterName = "@Usercode"
                prmUsercode.Value = myUserCode
                .Parameters.Add(prmUsercode)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is read. With no row, HasRows is false, the toolbar
            ' buttons keep their state and the form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is posted through BeginInvoke, so it runs after the Load handler returns
                ' rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any failure while connecting or reading shows mErrorMsg followed by the exception
            ' text. The form stays open with its buttons unchanged.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Me.ClearText()
    End Sub

    ''' <summary>
    ''' Restores the default criteria view. Only the multi-range begin and end inputs, their seek
    ''' buttons and ChkTransaction are shown, at fixed positions. Dates are set to today and the
    ''' other filters are hidden. It then reloads the group, brand, class, colour and location
    ''' lookups.
    ''' </summary>
    Private Sub ClearText()
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultibegin.Location = New System.Drawing.Point(590, 33)
        LbMultiend.Visible = True
        LbMultiend.Location = New System.Drawing.Point(590, 59)
        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbYears.Visible = False
        LbMonth.Visible = False
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New System.Drawing.Point(695, 30)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New System.Drawing.Point(695, 56)
        ' TxtYear gets the plain calendar year, unlike the sale year box in Formsizemode.
        TxtYear.Text = Year(Date.Now)
        Dim worktxt As String = ""
        If Year(Date.Now) < 2500 Then
            worktxt = CStr(Year(Date.Now) + 543)
        Else
            worktxt = CStr(Year(Date.Now))
        End If
        ComboPricetype.Visible = False
        ComboPricetype.SelectedIndex = 0
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False
        ' Month runs from 1 to 12 while the combo index starts at zero, so March selects index 2.
        ' The combo needs all twelve items for this to work.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New System.Drawing.Point(855, 28)
        BtnSeekEnd.Location = New System.Drawing.Point(855, 54)
        ChkTransaction.Visible = True
        ChkTransaction.Location = New System.Drawing.Point(695, 82)
        ChkTransaction.Checked = True
        ChkQuan.Visible = False
        ChkQuan.Checked = True
        ProgressBar.Visible = True
        ProgressBar.Value = 0
        SetStgroupcode()
        SetBrandcode()
        SetClasscode()
        SetColorcode()
        SetLocationcode()
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Resets every series of both top-five charts. Each series gets a letter name by position and
    ''' a single placeholder point whose argument is that same letter, which removes any earlier
    ''' data.
    ''' </summary>
    Private Sub ClearChart()
        Dim customNames() As String = {"A", "B", "C", "D", "E"}
        ' Clear and fill the series in the first chart
        For i As Integer = 0 To Me.ChartTopsaleProductCount.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = Me.ChartTopsaleProductCount.Series(i)

            ' Assign custom names
            If i < customNames.Length Then
                series.Name = customNames(i)
            Else
                series.Name = "Unnamed"
            End If

            ' Clear existing data and add new data
            series.Points.Clear()
            Dim point As New DevExpress.XtraCharts.SeriesPoint(customNames(i))
            series.Points.Add(point)
        Next

        ' Clear and fill the series in the second chart
        For i As Integer = 0 To Me.ChartTopsaleProductAmount.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = Me.ChartTopsaleProductAmount.Series(i)

            ' Assign custom names
            If i < customNames.Length Then
                series.Name = customNames(i)
            Else
                series.Name = "Unnamed"
            End If

            ' Clear existing data and add new data
            series.Points.Clear()
            Dim point As New DevExpress.XtraCharts.SeriesPoint(customNames(i))
            series.Points.Add(point)
        Next
    End Sub
    ''' <summary>
    ''' Only the stock group list is reloaded; the other lookup lists keep their current items.
    ''' </summary>
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        SetStgroupcode()
    End Sub

End Class
