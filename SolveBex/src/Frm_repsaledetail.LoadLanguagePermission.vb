' Sets up the sale detail report form on load. It reads per-form language files to relabel
' controls and load message texts, then reads the user's Permission row to turn off print or
' design or close the form. It sizes the layout for the ORG or FHD screen mode and resets the
' filter controls to their defaults. The order in Load matters: SetLanguage runs first so
' CleckPermission's error box already has mErrorMsg, and ClearText runs last because it selects
' index 0 in combos that SetLanguage emptied. FHD mode also resets the two top-five charts and
' applies the FHD language file plus fixed Thai or English labels.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each step depends on the one before it, so keep this order when adding steps.
    ''' </summary>
    Private Sub Frm_repsaledetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Reads the title only after SetLanguage has run, so mFormtext holds whatever title the
        ' language file left on the form.
        mFormtext = Me.Text
        CleckPermission()
        Formsizemode()
        ClearText()

        If myVersion = "SS" Then RadioButton14.Visible = False
    End Sub

    ''' <summary>
    ''' If myFormSize is neither "ORG" nor "FHD", the designer size and layout stay as they are.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New System.Drawing.Point(8, 497)
            GroupBoxConditionhead.Size = New Size(510, 485)
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New System.Drawing.Point(8, 768)
            GroupBoxConditionhead.Size = New Size(510, 756)
            ' Years below 2500 get 543 added, so 2024 shows as 2567; a year already at 2500 or
            ' above is shown unchanged.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else

                TxtSaleyear.Text = Date.Now.Year
            End If

            ' The charts are reset before the FHD labels and chart titles are applied.
            ClearChart()
            SetLanguageFHD()
        End If
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder; with no file the form keeps its
    ''' designer text. Each line is split on commas, and its first field picks which helper applies
    ''' it.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myFilename As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFilename) Then
            Exit Sub
        End If

        Dim myLine As String
        Dim myarrLine() As String
        Dim myType As String

        Using myFileReader As System.IO.StreamReader = System.IO.File.OpenText(myFilename)
            myLine = myFileReader.ReadLine()
            ' Both combo lists are emptied before any CMB line is read, so their items come only
            ' from this pass.
            ComboSaletype.Items.Clear()
            ComboTaxtype.Items.Clear()
            Do While Not myLine Is Nothing

                myarrLine = Strings.Split(myLine, ",")
                myType = Trim(myarrLine(0))

                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myarrLine)
                End If

                If myType = "RBT" Then
                    ShowLangRadio(Me, TabControl, myarrLine)
                End If

                If myType = "CMB" Then
                    ShowLangCombo(Me, TabControl, myarrLine)
                End If
                If myType = "FRM" Then
                    ShowLangForm(Me, myarrLine)
                End If
                If myType = "TST" Or myType = "TSP" Then
                    ShowLangToolStrip(Me, myarrLine)
                End If
                ' For MSG lines the second field is the message key; only WAN1, WAN2, DUP, NFD and
                ' ERR are stored, and any other key is ignored.
                If myType = "MSG" Then
                    If myarrLine(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(myarrLine(1), myarrLine)
                    End If
                    If myarrLine(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(myarrLine(1), myarrLine)
                    End If
                    If myarrLine(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(myarrLine(1), myarrLine)
                    End If
                    If myarrLine(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(myarrLine(1), myarrLine)
                    End If
                    If myarrLine(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myarrLine(1), myarrLine)
                    End If
                End If

                ' VB Trim turns a Nothing line into an empty string, so reading stops at the first
                ' blank or whitespace-only line as well as at end of file.
                myLine = myFileReader.ReadLine()
                If Trim(myLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            myFileReader.Close()

        End Using

    End Sub

    ''' <summary>
    ''' Same line format as SetLanguage, read from the FHD file and applied to TabControlFHD
    ''' instead. It loads no MSG texts and leaves the combo lists alone.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim myFilename As String
        Dim myCount As Integer = 0
        Dim mySaletypename As String = ""
        myFilename = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(myFilename) Then
            Exit Sub
        End If

        Dim myLine As String
        Dim myarrLine() As String
        Dim myType As String

        Using myFileReader As System.IO.StreamReader = System.IO.File.OpenText(myFilename)
            myLine = myFileReader.ReadLine()
            While Not myLine Is Nothing

                myarrLine = Strings.Split(myLine, ",")
                myType = Trim(myarrLine(0))


                If myType = "LAB" Or myType = "BTN" Or myType = "CHB" Or myType = "TOT" Or myType = "GRB" Or myType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, myarrLine)
                End If

                If myType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, myarrLine)
                End If

                If myType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, myarrLine)
                End If

                If myType = "FRM" Then
                    ShowLangForm(Me, myarrLine)
                End If

                If myType = "TST" Or myType = "TSP" Then
                    ShowLangToolStrip(Me, myarrLine)
                End If

                myLine = myFileReader.ReadLine()
                If Trim(myLine).Length = 0 Then
                    Exit While
                End If
            End While
            myFileReader.Close()
        End Using

        ' These fixed labels and chart titles are set after the file is read, so they override any
        ' text the FHD file gave these controls. Any value other than "TH" gets English.
        If myLanguage = "TH" Then
            LbTotaldoc.Text = "จำนวนเอกสารการขาย"
            LbTotalcancel.Text = "จำนวนเอกสารยกเลิก"
            LbCashsale.Text = "จำนวนเอกสารขายสด"
            LbCreditsale.Text = "จำนวนเอกสารขายเชื่อ"
            LbOthersale.Text = "จำนวนเอกสารขายอื่นๆ"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartTopsaleEmp.Titles.Item(0).Text = "สรุป 5 อันดับพนักงานที่มียอดขายสูงสุด"
            ChartTopsaleCustomer.Titles.Item(0).Text = "สรุป 5 อันดับลูกค้าที่มียอดขายสูงสุด"
        Else
            LbTotaldoc.Text = "Total Doc"
            LbTotalcancel.Text = "Total Cancelled Doc"
            LbCashsale.Text = "Cash Sales"
            LbCreditsale.Text = "Credit Sales"
            LbOthersale.Text = "Orther Sales"
            LbSaleyear.Text = "Yearly Data"
            ChartTopsaleEmp.Titles.Item(0).Text = "Top 5 Employees with Highest Sales"
            ChartTopsaleCustomer.Titles.Item(0).Text = "Top 5 Customers with Highest Sales"
        End If

    End Sub

    ''' <summary>
    ''' myDatabasetype chooses the provider: 0 is OleDb, 1 is SqlClient and 2 is MySql. Any other
    ''' value leaves myConn and myCmd as they were.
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

        Dim myStr As String = ""
        Dim myName As String = Me.Name
        Dim myParam As Object

        Try
            With myConn
                ' The connection is closed first because an open ADO.NET connection does not
                ' accept a new ConnectionString.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb takes positional ? markers, while the other providers take named @ parameters.
            If TypeOf myCmd Is OleDb.OleDbCommand Then
                myStr = "Select * From Permission Where Usercode=? "
                myStr = myStr & "And Formname=?"
            Else
                myStr = "Select * From Permission Where Usercode=@Usercode "
                myStr = myStr & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Parameters.Clear()
                ' OleDb binds parameters by position, so Usercode must be added before Formname to
                ' match the two markers.
                myParam = .CreateParameter()
                myParam.ParameterName = "@Usercode"
                myParam.Value = "" & myUserCode
                .Parameters.Add(myParam)
                myParam = .CreateParameter()
                myParam.ParameterName = "@Formname"
                myParam.Value = "" & myName
                .Parameters.Add(myParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, no control is disabled and the
            ' form stays open.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Only an "N" (in either case, after ToUpper) removes a right; any other value,
                ' including empty, leaves it granted.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is queued with BeginInvoke, so it runs after the Load handler returns
                ' instead of inside it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is the ERR text loaded by SetLanguage and is used as a prefix to the
            ' exception message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Back to the default filter: only the begin and end date pickers show, both set to today, and
    ''' the multi-range boxes are emptied and hidden.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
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

        Dim myDate As String = ""
        If VB.DateAndTime.Year(Date.Now) < 2500 Then
            myDate = VB.DateAndTime.Year(Date.Now) + 543
        Else

            myDate = VB.DateAndTime.Year(Date.Now)
        End If

        ComboLocationmain.Visible = False

        ComboStgroupcode.Visible = False
        ComboTaxtype.Visible = False
        ' Setting SelectedIndex to 0 needs at least one item in each of the two combo lists.
        ComboTaxtype.SelectedIndex = 0
        ComboSaletype.Visible = False
        ComboSaletype.SelectedIndex = 0
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = False
        ' The location and stock group lists are reloaded on every clear, not only on first load.
        SetLocationcode()
        SetStgroupcode()

        ' The first radio button is chosen as the default report option.
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Renames each series of both charts by position to A through E and replaces its points with
    ''' one point whose argument is that same letter. For example, the series at index 2 becomes "C"
    ''' and holds a single point "C".
    ''' </summary>
    Private Sub ClearChart()
        Dim seriesNames() As String = {"A", "B", "C", "D", "E"}

        ' Clear existing series points and set new series names
        For i As Integer = 0 To ChartTopsaleCustomer.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTopsaleCustomer.Series(i)

            ' Set series name
            If i < seriesNames.Length Then
                series.Name = seriesNames(i)
            Else
                series.Name = "Unnamed"
            End If

            ' Remove existing points
            series.Points.Clear()

            ' Create a new series point
            Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(seriesNames(i))

            ' Add the new point to the series
            series.Points.Add(newPoint)
        Next

        ' The employee chart gets the same per-index reset as the customer chart.
        For i As Integer = 0 To ChartTopsaleEmp.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTopsaleEmp.Series(i)

            ' Set series name
            If i < seriesNames.Length Then
                series.Name = seriesNames(i)
            Else
                series.Name = "Unnamed"
            End If

            ' Remove existing points
            series.Points.Clear()

            ' Create a new series point
            Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(seriesNames(i))

            ' Add the new point to the series
            series.Points.Add(newPoint)
        Next

    End Sub

    ''' <summary>
    ''' Reloads only the stock group list, leaving the other filter controls as they are.
    ''' </summary>
    Private Sub BtnRefreshStgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshStgroup.Click
        SetStgroupcode()
    End Sub

End Class
