' Loading this report form applies translated captions from per-form language files, reads the
' current user's permission row from the configured database, and sizes the layout for the "ORG"
' or "FHD" screen mode. It then resets the criteria panel to its default state. Language lines are
' comma-separated, and the first field decides which shared helper applies the line. The load
' order matters: message texts are loaded before the permission check so its error message has its
' prefix. Only the FHD mode also fills the dashboard year box, FHD captions and zeroed charts.
Imports System.IO
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Microsoft
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts


Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_repbasiccode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before SetLanguage, which immediately reads "<form name>.ns" from the Language
        ' folder under the startup path.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        ' The permission check can queue the form to close, but Formsizemode and ClearText still
        ' run first because the close is only posted.
        Call CleckPermission()
        Call Formsizemode()
        Call ClearText()
    End Sub


    Private Sub Formsizemode()
        ' Any size mode other than "ORG" or "FHD" keeps the designer size and skips the FHD
        ' dashboard setup.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New Point(6, 497)
            GroupBoxConditionhead.Size = New Size(480, 485)
        End If

        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New Point(6, 768)
            GroupBoxConditionhead.Size = New Size(480, 756)
            ' A year below 2500 is treated as Gregorian and shifted to the Buddhist era, so 2024
            ' shows as 2567. A year already at or above 2500 is shown unchanged.
            If DateTime.Now.Year < 2500 Then
                TxtSaleyear.Text = DateTime.Now.Year + 543
            Else
                TxtSaleyear.Text = DateTime.Now.Year
            End If
            ' FHD captions and chart placeholders are only set up in this mode, because the FHD
            ' tab is hidden otherwise.
            Call SetLanguageFHD()
            Call ClearChart()

        End If

    End Sub

    Private Sub SetLanguage()
        Dim myinifile As String = Application.StartupPath & "\Language\" _
       & Me.Name & ".ns"
        If Not File.Exists(myinifile) Then
            Exit Sub
        End If
        Using myline As StreamReader = File.OpenText(myinifile)
            Dim output As String
            Dim mytext As String
            Dim arr As String()
            output = myline.ReadLine
            ' These combos are emptied before their translated entries arrive through CMB lines.
            ' ClearText later selects index 0 in the level and paper-size combos, so they need an
            ' entry again by then.
            ComboMonth.Items.Clear()
            ComboMonthend.Items.Clear()
            ComboAplevel.Items.Clear()
            ComboArlevel.Items.Clear()
            ComboPapersize.Items.Clear()

            Do Until output Is Nothing
                ' arr(0) is the line type. For MSG lines, arr(1) is the message key passed to
                ' ShowLangMSG.
                arr = Split(output, ",")
                mytext = Trim(arr(0))

                If mytext = "LAB" Or mytext = "BTN" Or mytext = "CHB" Or mytext = "TOT" _
                        Or mytext = "GRB" Or mytext = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, arr)
                End If

                If mytext = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, arr)
                End If
                If mytext = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, arr)
                End If
                If mytext = "FRM" Then
                    Call ShowLangForm(Me, arr)
                End If
                If mytext = "TST" Or mytext = "TSP" Then
                    Call ShowLangToolStrip(Me, arr)
                End If
                If mytext = "MSG" Then
                    ' Each recognised key stores its text in a shared message field. mErrorMsg,
                    ' for example, becomes the prefix of the exception dialog in CleckPermission.
                    ' Unknown keys are ignored.
                    If arr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(arr(1), arr)
                    End If
                    If arr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(arr(1), arr)
                    End If
                End If

                output = myline.ReadLine
                ' Reading stops at end of file, because Trim of Nothing gives "", or at the first
                ' blank line, so anything after a blank line is ignored. A blank first line is
                ' still split and simply matches no type.
                If Trim(output).Length = 0 Then
                    Exit Do
                End If
            Loop

            myline.Close()
        End Using
    End Sub

    Private Sub SetLanguageFHD()
        Dim myinifile As String
        Dim myloadcode As Integer = 0
        Dim mytext, myapp As String
        mytext = ""

        myinifile = Application.StartupPath & "\Language\" _
       & Me.Name & "FHD.ns"
        If Not File.Exists(myinifile) Then
            Exit Sub
        End If
        Using myline As StreamReader = File.OpenText(myinifile)
            Dim output As String
            Dim arr As String()


            output = myline.ReadLine

            Do Until output Is Nothing
                arr = Split(output, ",")
                myapp = Trim(arr(0))

                If myapp = "LAB" Or myapp = "BTN" Or myapp = "CHB" Or myapp = "TOT" _
                        Or myapp = "GRB" Or myapp = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, arr)
                End If

                If myapp = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, arr)
                End If
                If myapp = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, arr)
                End If
                If myapp = "FRM" Then
                    Call ShowLangForm(Me, arr)
                End If
                If myapp = "TST" Or myapp = "TSP" Then
                    Call ShowLangToolStrip(Me, arr)
                End If

                output = myline.ReadLine
                If Trim(output).Length = 0 Then
                    Exit Do
                End If
            Loop

            myline.Close()
        End Using
        ' Dashboard labels and chart titles are hard-coded here, Thai for "TH" and English for
        ' every other language, and they overwrite anything the FHD file set. Both charts must
        ' already have at least one title.
        If myLanguage = "TH" Then
            LbArcodetotal.Text = "จำนวนลูกค้าทั้งหมด"
            LbApcodetotal.Text = "จำนวนผู้จำหน่ายทั้งหมด"
            LbStcodetotal.Text = "จำนวนสินค้าทั้งหมด"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartArlevel.Titles(0).Text = "สรุปข้อมูลลูกค้าตามระดับลูกค้า"
            ChartSalearcode.Titles(0).Text = "สรุปข้อมูลลูกค้าที่ยังคงอยู่ประจำปี"

        Else
            LbArcodetotal.Text = "Total Customers"
            LbApcodetotal.Text = "Total Suppliers"
            LbStcodetotal.Text = "Total Products"
            LbSaleyear.Text = "Yearly Data"
            ChartArlevel.Titles(0).Text = "Customer Data Analysis by Level"
            ChartSalearcode.Titles(0).Text = "Customer in process"
        End If
    End Sub

    Private Sub CleckPermission()
        Dim mysql As String = ""
        ' The connection and command are shared fields recreated for the provider type: 0 is
        ' OleDb, 1 is SQL Server and 2 is MySQL. A new command also means the parameter list
        ' starts empty on each call.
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


        Dim myform As String = Me.Name
        Try
            With myConn
                'Check Permission-------------------------------
                If myConn.State = ConnectionState.Open Then
                    myConn.Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position and ignores names, so Usercode must be
            ' added before Formname. The other providers bind by the @ names.
            If myDatabasetype = 0 Then
                mysql = "Select * From Permission Where Usercode=? "
                mysql &= "And Formname=?"
            Else
                mysql = "Select * From Permission Where Usercode=@Usercode "
                mysql &= "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                Dim myparam As Object = .CreateParameter()
                myparam.ParameterName = "@Usercode"
                ' Concatenating with "" turns a Nothing user code into an empty string before
                ' binding.
                myparam.Value = myUserCode & ""
                .Parameters.Add(myparam)
                myparam = .CreateParameter()
                myparam.ParameterName = "@Formname"
                myparam.Value = myform
                .Parameters.Add(myparam)
                mySqldr = .ExecuteReader()
            End With

            ' Only the first matching permission row is read. With no row, the shared permission
            ' flags keep their previous values and the tool strip stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Flags are upper-cased before comparing, so "n" also disables the button. Any
                ' value other than "N" leaves it enabled.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is posted with BeginInvoke, so the form closes after the rest of the
                    ' Load handler has finished.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If


            myConn.Close()
        Catch ex As Exception
            ' The error prefix comes from the MSG "ERR" line loaded in SetLanguage. If that line
            ' was missing, only the exception text is shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Restores the default criteria view: the begin/end text boxes and customer group selector are
    ''' visible, and the supplier, level, month, paper-size and stock controls are hidden. It then
    ''' reloads the group and stock lists through the Set helpers and selects the first radio
    ''' button.
    ''' </summary>
    Private Sub ClearText()
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbApcodebegin.Visible = False
        LbApcodeend.Visible = False
        LbArgroupcode.Visible = True
        LbApgroupcode.Visible = False

        LbArlevel.Visible = False
        LbAplevel.Visible = False
        LbMonth.Visible = False

        LbPapersize.Visible = False
        LbMonthbegin.Visible = False
        LbMonthend.Visible = False
        LbMonthexp.Visible = False

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""


        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtYear.Visible = False
        TxtYearend.Visible = False

        ' Same Buddhist-era rule as in Formsizemode, applied to both year boxes even though they
        ' are hidden here.
        If DateTime.Now.Year < 2500 Then
            TxtYear.Text = DateTime.Now.Year + 543
            TxtYearend.Text = DateTime.Now.Year + 543
        Else
            TxtYear.Text = DateTime.Now.Year
            TxtYearend.Text = DateTime.Now.Year
        End If

        ' English users on an en-GB culture get the plain Gregorian year instead, for example 2024
        ' rather than 2567. Other English cultures keep the shifted value.
        If myLanguage = "EN" Then
            Dim format As String = System.Globalization.CultureInfo.CurrentCulture.ToString
            If format = "en-GB" Then
                TxtYear.Text = Year(Now())
                TxtYearend.Text = Year(Now())

            End If
        End If

        ComboMonth.Visible = False
        ComboApgroupcode.Visible = False
        ComboArgroupcode.Visible = True

        ComboAplevel.Visible = False
        ComboArlevel.Visible = False
        ' Selecting index 0 requires these combos to contain at least one item at this point.
        ComboArlevel.SelectedIndex = 0
        ComboAplevel.SelectedIndex = 0
        ComboPapersize.Visible = False
        ComboPapersize.SelectedIndex = 0
        ComboMonthend.Visible = False

        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True

        BtnRefreshAp.Visible = False
        BtnRefreshAr.Visible = False

        ComboStgroupcode.Visible = False
        ComboStcount.Visible = False
        LbStgroupcode.Visible = False
        LbStcount.Visible = False

        BtnRefresh.Visible = False
        LbPapersize.Visible = False
        ComboPapersize.Visible = False

        Call SetArgroupcode()
        Call SetApgroupcode()
        Call SetStgroupcode()
        Call SetStitem()
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Resets both dashboard charts to placeholders. The sales chart gets a fresh line series of
    ''' twelve zero-valued month points, and each existing level-chart series is renamed and left
    ''' with one empty point.
    ''' </summary>
    Private Sub ClearChart()
        ChartSalearcode.Series.Clear()
        Dim monthlyseries As Series
        Dim monthlyview As LineSeriesView
        Dim months As String()
        Dim mtext(11) As String
        Dim i As Integer
        Dim point As SeriesPoint
        Dim Arlevel() As String
        Dim arseries As Series
        Dim arpoint As SeriesPoint
        Dim j As Integer

        If myLanguage = "TH" Then
            ' Month labels follow the interface language: Thai abbreviations for "TH" and English
            ' ones otherwise. Twelve entries are needed, one for each point created below.
            mtext = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
            months = mtext
        Else
            mtext = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            months = mtext
        End If

        monthlyseries = New Series("Monthly Data", ViewType.Line)
        For i = 0 To 11
            point = New SeriesPoint(months(i), New Double() {0.0R})
            monthlyseries.Points.Add(point)
        Next
        ChartSalearcode.Series.Add(monthlyseries)
        ' The cast holds because the series was created with ViewType.Line. Circle markers of size
        ' 8 make the flat zero line's monthly points visible.
        monthlyview = DirectCast(monthlyseries.View, LineSeriesView)
        monthlyview.LineMarkerOptions.Kind = MarkerKind.Circle
        monthlyview.LineMarkerOptions.Size = 8
        Arlevel = {"A", "B", "C", "D", "E", "F"}
        ' Existing level-chart series are renamed in order to the level letters A to F rather than
        ' recreated. Each keeps only one point, whose argument is its level letter and which has
        ' no value.
        For j = 0 To ChartArlevel.Series.Count - 1
            arseries = ChartArlevel.Series(j)
            If j < Arlevel.Length Then
                arseries.Name = Arlevel(j)
            Else
                arseries.Name = "Unnamed"
            End If
            arseries.Points.Clear()
            arpoint = New SeriesPoint(Arlevel(j))
            arseries.Points.Add(arpoint)
        Next
    End Sub
End Class
