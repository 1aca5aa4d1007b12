' Prepares the quotation report form when it loads: it applies language text, checks the user's
' permissions, sizes the layout and resets the search conditions. The load handler fixes the
' order. Language text comes first, so the message strings and combo items exist before the
' permission check can report an error and before ClearText selects each combo's first item. Both
' language readers parse comma-separated lines from a per-form file in the Language folder; the
' FHD reader targets the wider layout's tab control and charts. The permission query reuses the
' shared connection, command and reader fields.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

  Private Sub Frm_reppresale_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    CreateLanguageFileNoGrid(Me, TabControl)
    SetLanguage()
    ' The caption is captured after SetLanguage, so any caption change it makes is included.
    mFormtext = Me.Text
    ' Permissions run before sizing and clearing, but a denied open only queues the close, so
    ' Formsizemode and ClearText still run first.
    CleckPermission()
    Formsizemode()
    ClearText()
  End Sub

  ''' <summary>
  ''' Only "ORG" and "FHD" change the layout; any other value keeps the designer size. FHD also
  ''' fills the year box, blanks the charts and loads the FHD language file.
  ''' </summary>
  Private Sub Formsizemode()
    If myFormSize = "ORG" Then
      Me.Size = New Size(1020, 615)
      TabControlFHD.Visible = False
      ProgressBar.Location = New Point(6, 498)
      GroupBoxConditionhead.Size = New Size(510, 485)
    End If
    If myFormSize = "FHD" Then
      Me.Size = New Size(1755, 880)
      TabControlFHD.Visible = True
      ProgressBar.Location = New Point(6, 768)
      GroupBoxConditionhead.Size = New Size(510, 756)
      ' A system year below 2500 gets 543 added, so 2024 shows as 2567; a year already at or above
      ' 2500 is used unchanged.
      If DateTime.Now.Year < 2500 Then
        TxtSaleyear.Text = DateTime.Now.Year + 543
      Else
        TxtSaleyear.Text = DateTime.Now.Year
      End If
      ClearChart()
      SetLanguageFHD()
    End If
  End Sub

  Private Sub SetLanguage()
    Dim mPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
    If Not IO.File.Exists(mPath) Then
      Exit Sub
    End If
    Using reader As IO.StreamReader = IO.File.OpenText(mPath)
      Dim line As String = reader.ReadLine()
      Dim saryText() As String
      Dim mType As String
      ' The combos are emptied only once the file exists, so CMB lines can refill them; with no
      ' file the designer items stay, which ClearText's SelectedIndex = 0 needs.
      ComboPresalestatus.Items.Clear()
      ComboSaletype.Items.Clear()
      ComboTaxtype.Items.Clear()

      While Not (line Is Nothing)
        ' Field 0 is the line's type code and decides which helper receives the whole split line.
        saryText = Split(line, ",")
        mType = Trim(saryText(0))
        If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
          ShowLangText(Me, TabControl, ToolTip, saryText)
        End If
        If mType = "RBT" Then
          ShowLangRadio(Me, TabControl, saryText)
        End If
        If mType = "CMB" Then
          ShowLangCombo(Me, TabControl, saryText)
        End If
        If mType = "FRM" Then
          ShowLangForm(Me, saryText)
        End If
        If mType = "TST" Or mType = "TSP" Then
          ShowLangToolStrip(Me, saryText)
        End If
        If mType = "MSG" Then
          ' For MSG lines, field 1 names which warning, duplicate, not-found or error text to
          ' store.
          If saryText(1) = "WAN1" Then
            mWarningMsg1 = ShowLangMSG(saryText(1), saryText)
          End If
          If saryText(1) = "WAN2" Then
            mWarningMsg2 = ShowLangMSG(saryText(1), saryText)
          End If
          If saryText(1) = "DUP" Then
            mDupMsg = ShowLangMSG(saryText(1), saryText)
          End If
          If saryText(1) = "NFD" Then
            mNotFoundMsg = ShowLangMSG(saryText(1), saryText)
          End If
          If saryText(1) = "ERR" Then
            mErrorMsg = ShowLangMSG(saryText(1), saryText)
          End If
        End If
        line = reader.ReadLine()
        ' Trim of Nothing gives an empty string, so reading stops at end of file or at the first
        ' blank line, and later lines are ignored.
        If Trim(line).Length = 0 Then Exit While
      End While
      reader.Close()
    End Using
  End Sub

  ''' <summary>
  ''' Follows the same line format as SetLanguage but applies it to TabControlFHD. MSG lines are not
  ''' handled, so the message strings stay as SetLanguage set them.
  ''' </summary>
  Private Sub SetLanguageFHD()
    Dim line As String
    Dim intCount As Integer
    Dim saryText() As String
    Dim mType As String

    intCount = 0
    line = ""
    Dim mPath As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
    If Not IO.File.Exists(mPath) Then
      Exit Sub
    End If
    Using reader As IO.StreamReader = IO.File.OpenText(mPath)

      line = reader.ReadLine()

      While Not (line Is Nothing)
        saryText = Split(line, ",")
        mType = Trim(saryText(0))
        If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
          ShowLangText(Me, TabControlFHD, ToolTip, saryText)
        End If
        If mType = "RBT" Then
          ShowLangRadio(Me, TabControlFHD, saryText)
        End If
        If mType = "CMB" Then
          ShowLangCombo(Me, TabControlFHD, saryText)
        End If
        If mType = "FRM" Then
          ShowLangForm(Me, saryText)
        End If
        If mType = "TST" Or mType = "TSP" Then
          ShowLangToolStrip(Me, saryText)
        End If
        line = reader.ReadLine()
        If Trim(line).Length = 0 Then Exit While
      End While
      reader.Close()
    End Using
    ' The dashboard labels and chart titles are set here in code, after the file, so they override
    ' any file entry for these controls.
    If myLanguage = "TH" Then
      LbPresale.Text = "จำนวนใบเสนอราคา"
      LbWaiting.Text = "จำนวนรออนุมัติ"
      LbApprove.Text = "จำนวนอนุมัติ"
      LbNoapprove.Text = "จำนวนไม่อนุมัติ"
      LbSaleyear.Text = "ข้อมูลประจำปี"
      CType(Me.ChartPresaleyear.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปใบเสนอราคาประจำปี"
      CType(Me.ChartPresaleapprove.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปใบเสนอราคาที่อนุมัติประจำปี"
    Else
      LbPresale.Text = "Quotations"
      LbWaiting.Text = "Quotations awaiting approval"
      LbApprove.Text = "Quotations approval"
      LbNoapprove.Text = "Quotations Not approval "
      LbSaleyear.Text = "Yearly Data"
      CType(Me.ChartPresaleyear.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual quotation summary"
      CType(Me.ChartPresaleapprove.Titles(0), DevExpress.XtraCharts.Title).Text = "Summary of annual approved quotations"

    End If
  End Sub

  Private Sub CleckPermission()
    ' The shared connection and command are replaced to match the database type. A value other
    ' than 0, 1 or 2 keeps whatever objects were there before.
    Select Case myDatabasetype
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
    Dim strSql As String = ""
    Dim mFormname As String = Me.Name
    Dim mUserParam As String = "@Usercode"
    Dim mFormParam As String = "@Formname"
    ' OleDb (type 0) takes positional "?" markers, so the two parameters must be added in the same
    ' order as they appear in the SQL; the names then only label them.
    If myDatabasetype = 0 Then
      mUserParam = "?"
      mFormParam = "?"
    End If
    Try
      With myConn
        If .State = ConnectionState.Open Then
          .Close()
        End If
        .ConnectionString = myStrConn
        .Open()
      End With
      strSql = "Select * From Permission Where Usercode=" & mUserParam & " "
      strSql = strSql & "And Formname=" & mFormParam
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = strSql
        .Connection = myConn
        .Parameters.Clear()
        .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
        .Parameters.AddWithValue("@Formname", mFormname)
        mySqldr = .ExecuteReader
      End With
      ' Only the first matching row is used. With no row, no restriction is applied and both tool
      ' buttons stay as designed.
      mySqldr.Read()
      If mySqldr.HasRows = True Then
        ' The flags are upper-cased, so "n" also denies. Any value other than "N" leaves the
        ' action allowed.
        mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
        mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
        mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
        If mCanprint = "N" Then ToolStripPrint.Enabled = False
        If mCandesign = "N" Then ToolStripDesign.Enabled = False
        ' Close is queued with BeginInvoke rather than called inside the Load handler, so the form
        ' closes once loading has finished.
        If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
      End If
      myConn.Close()
    Catch ex As Exception
      ' mErrorMsg comes from the language file's ERR line, which is why SetLanguage runs before
      ' this check.
      MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      myConn.Close()
    End Try
  End Sub
#Region "Clear Button "
  Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
    ClearText()
  End Sub

  ''' <summary>
  ''' Restores the default search: only the date range and the quotation status are shown, and the
  ''' other condition controls are hidden and emptied. The status box is moved to its default
  ''' position.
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
    LbYear.Visible = False
    LbPresalestatus.Visible = True
    LbPresalestatus.Location = New Point(590, 85)
    TxtBeginday.DateTime = Date.Now
    TxtEndday.DateTime = Date.Now
    TxtBeginday.Visible = True
    TxtEndday.Visible = True
    TxtMultibegin.Text = ""
    TxtMultiend.Text = ""
    TxtMultibegin.Visible = False
    TxtMultiend.Visible = False
    Dim mYear As String = ""
    ' The year gets the same 543 offset as the FHD year box. When the language is EN and the
    ' culture is en-GB, it is overwritten with the plain system year.
    If DateAndTime.Year(Date.Now) < 2500 Then
      mYear = DateAndTime.Year(Date.Now) + 543
    Else
      mYear = DateAndTime.Year(Date.Now)
    End If
    TxtYear.Text = mYear
    If myLanguage = "EN" Then
      Dim mCultureStr As String = System.Globalization.CultureInfo.CurrentCulture.ToString()
      If mCultureStr = "en-GB" Then
        TxtYear.Text = DateAndTime.Year(Date.Now)
      End If
    End If
    TxtYear.Visible = False
    ComboPresalestatus.Visible = True
    ComboPresalestatus.SelectedIndex = 0
    ComboStgroupcode.Visible = False
    ComboTaxtype.Visible = False
    ComboTaxtype.SelectedIndex = 0
    ComboSaletype.Visible = False
    ComboSaletype.SelectedIndex = 0
    ComboPresalestatus.Location = New Point(697, 82)
    BtnSeekBegin.Visible = False
    BtnSeekEnd.Visible = False
    BtnRefreshStgroup.Visible = False
    ProgressBar.Value = 0
    SetStgroupcode()
    RadioButton1.Checked = True
  End Sub

  ''' <summary>
  ''' Each series in both charts is renamed by index to a month in the current language and left
  ''' with one point whose argument is that month and which has no values. Series past the twelfth
  ''' are named "Unnamed".
  ''' </summary>
  Private Sub ClearChart()
    Dim months() As String
    If myLanguage = "TH" Then
      months = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
    Else
      months = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
    End If

    Dim o As Integer = 0
    Dim i As Integer
    For i = o To ChartPresaleyear.Series.Count - 1
      Dim Series As DevExpress.XtraCharts.Series = ChartPresaleyear.Series(i)
      If i < months.Length Then
        Series.Name = months(i)
      Else
        Series.Name = "Unnamed"
      End If
      Series.Points.Clear()
      Dim point = New DevExpress.XtraCharts.SeriesPoint(months(i))
      Series.Points.Add(point)
    Next i

    For i = o To ChartPresaleapprove.Series.Count - 1
      Dim Series As DevExpress.XtraCharts.Series = ChartPresaleapprove.Series(i)
      If i < months.Length Then
        Series.Name = months(i)
      Else
        Series.Name = "Unnamed"
      End If
      Series.Points.Clear()
      Dim point = New DevExpress.XtraCharts.SeriesPoint(months(i))
      Series.Points.Add(point)
    Next i
  End Sub

#End Region

  ''' <summary>
  ''' Reloads the group code list on demand, the same call ClearText makes when the form resets.
  ''' </summary>
  Private Sub BtnRefreshStgroup_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefreshStgroup.Click
    SetStgroupcode()
  End Sub
End Class
