' Sets up a report form whose captions and chart titles name annual deposits. SetLanguageFHD loads
' captions from a per-form language file, then overrides the summary labels and chart titles by
' language. CleckPermission reads the user's Permission row through the shared myConn, myCmd and
' mySqldr, then disables print or design or closes the form. ClearText and ClearChart reset the
' inputs and fill the charts with placeholder series. Keyboard shortcuts and toolbar buttons share
' ClearText and PrintData, passing "P" to print and "D" to design.
Imports System.IO

Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

#Region " Custom Code "

    Private Sub SetLanguageFHD()
        Dim mF As String
        Dim mLine As String = "", mItems() As String, mHeader As String
        Dim mControlCount As Integer = 0
        Dim mDefaultLang As String = ""

        ' The file path is the startup folder, then Language, then the form's Name followed by
        ' FHD.ns. If the file is missing the sub exits at once, so the hardcoded label and
        ' chart-title texts further down are not applied either.
        mF = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If File.Exists(mF) = False Then Exit Sub
        '-----------------------------------------------------------------
        ' 1.Read Data From File By Control(Lan,Btn)
        '-----------------------------------------------------------------
        Using mFileStream As StreamReader = File.OpenText(mF)
            mLine = mFileStream.ReadLine()
            Do While Not mLine Is Nothing
                mItems = Split(mLine, ",")
                ' Split always returns at least one element, so index 0 is safe even on a line
                ' without commas. The trimmed first field is a tag that picks the helper; a line
                ' with an unknown tag is skipped.
                mHeader = Trim(mItems(0))
                If mHeader = "LAB" Or mHeader = "BTN" Or mHeader = "CHB" Or mHeader = "TOT" Or mHeader = "GRB" Or mHeader = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, mItems)
                If mHeader = "RBT" Then ShowLangRadio(Me, TabControlFHD, mItems)
                If mHeader = "CMB" Then ShowLangCombo(Me, TabControlFHD, mItems)
                If mHeader = "FRM" Then ShowLangForm(Me, mItems)
                If mHeader = "TST" Or mHeader = "TSP" Then ShowLangToolStrip(Me, mItems)
                mLine = mFileStream.ReadLine()
                ' At end of file ReadLine returns Nothing and VB's Trim turns that into an empty
                ' string. This test therefore ends the loop both at end of file and at the first
                ' blank line, and no line after a blank line is read.
                If Trim(mLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            mFileStream.Close()
        End Using

        ' These assignments run after the file has been applied, so they always win over any file
        ' text for these three labels and two chart titles. Any language value other than "TH"
        ' gets the English texts.
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดรับเงินมัดจำประจำปี"
            LbTotaldoc.Text = "จำนวนเอกสาร"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            CType(ChartProfit.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุปยอดรับเงินมัดจำประจำปี"
            CType(ChartTopcustomer.Titles(0), DevExpress.XtraCharts.Title).Text = "สรุป 5 อันดับลูกค้าที่มียอดรับเงินมัดจำสูงสุด"
        Else
            LbGrandtotal.Text = "Annual Sales"
            LbTotaldoc.Text = "Total Doc"
            LbSaleyear.Text = "Yearly Data"
            CType(ChartProfit.Titles(0), DevExpress.XtraCharts.Title).Text = "Annual Deposit Summary"
            CType(ChartTopcustomer.Titles(0), DevExpress.XtraCharts.Title).Text = "Top 5 Customers with Highest Deposit"
        End If

    End Sub

    Private Sub CleckPermission()
        Dim mStr As String = "", mForm As String


        ' Chooses the provider: 0 is Access through OleDb, 1 is SQL Server and 2 is MySQL. For any
        ' other value myConn and myCmd keep whatever objects they already held.
        Select Case myDatabaseType
            Case 0      'Access   
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1      'SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2      'MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mForm = Me.Name
        Try
            With myConn
                ' The shared connection is closed first because its ConnectionString cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mStr = "Select * From Permission Where Usercode=@Usercode "
            mStr &= "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mForm)
                mySqldr = .ExecuteReader
            End With

            ' Only the first row for this user and form is used. If no row matches, nothing is
            ' restricted and the print, design and open rights stay as they were.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each right is upper-cased and compared only with "N". Any other value, including
                ' an empty field, leaves that feature enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is queued with BeginInvoke, so the form closes only after the current
                    ' call chain has returned rather than partway through it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()

        Catch ex As Exception
            ' On any failure the user sees mErrorMsg followed by the exception text, and no
            ' toolbar item is disabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()

        ' Returns the form to date-range mode: the day labels and date pickers are shown and set
        ' to today. The multi and user range labels, text boxes and seek buttons are hidden and
        ' emptied, and RadioButton1 is checked.
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False

        TxtBeginday.DateTime = System.DateTime.Now
        TxtEndday.DateTime = System.DateTime.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False

        RadioButton1.Checked = True

        ProgressBar.Value = 0

    End Sub

    Private Sub ClearChart()

        If myLanguage = "TH" Then
            Dim cmonthName() As String = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}

            ' Every series is renamed by position and left holding exactly one point whose
            ' argument is that same label. For example, with English texts, series index 2 becomes
            ' "Mar" with a single point whose argument is "Mar".
            For i As Integer = 0 To ChartProfit.Series.Count - 1
                Dim chartSeries As DevExpress.XtraCharts.Series = ChartProfit.Series(i)

                ' Set the name for each series from the array
                If i < cmonthName.Length Then
                    chartSeries.Name = cmonthName(i)
                Else
                    chartSeries.Name = "Unnamed"
                End If

                ' Clear existing points in the series
                chartSeries.Points.Clear()
                Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(cmonthName(i))
                chartSeries.Points.Add(newPoint)
            Next

            ' The top-customer chart uses the letters A to E as placeholder series, one for each
            ' of the five ranked customers.
            Dim cCustomer() As String = {"A", "B", "C", "D", "E"}

            For i As Integer = 0 To ChartTopcustomer.Series.Count - 1
                Dim chartSeries As DevExpress.XtraCharts.Series = ChartTopcustomer.Series(i)

                ' Set the name for each series from the array
                If i < cCustomer.Length Then
                    chartSeries.Name = cCustomer(i)
                Else
                    chartSeries.Name = "Unnamed"
                End If

                ' Clear existing points in the series
                chartSeries.Points.Clear()
                Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(cCustomer(i))
                chartSeries.Points.Add(newPoint)
            Next
        Else
            ' ----- SET NAME IN EACH SERIES -----
            Dim monthName() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Dim cCustomer() As String = {"A", "B", "C", "D", "E"}

            For i As Integer = 0 To ChartProfit.Series.Count - 1
                Dim chartSeries As DevExpress.XtraCharts.Series = ChartProfit.Series(i)

                ' Set the name for each series from the array
                If i < monthName.Length Then
                    chartSeries.Name = monthName(i)
                Else
                    chartSeries.Name = "Unnamed"
                End If

                ' Clear existing points in the series
                chartSeries.Points.Clear()
                Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(monthName(i))
                chartSeries.Points.Add(newPoint)
            Next

            For i As Integer = 0 To ChartTopcustomer.Series.Count - 1
                Dim chartSeries As DevExpress.XtraCharts.Series = ChartTopcustomer.Series(i)

                ' Set the name for each series from the array
                If i < cCustomer.Length Then
                    chartSeries.Name = cCustomer(i)
                Else
                    chartSeries.Name = "Unnamed"
                End If

                ' Clear existing points in the series
                chartSeries.Points.Clear()
                Dim newPoint As New DevExpress.XtraCharts.SeriesPoint(cCustomer(i))
                chartSeries.Points.Add(newPoint)
            Next
        End If
    End Sub

    Private Sub Frm_repardeposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab. F4
        ' clears, F5 prints, F6 opens the designer and F9 closes the form.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            Dim mFrmlo As Frm_language
            If Not myVersion = "SS" Then
                ' The editor learns which form to edit through the shared myFormParameterStrA.
                myFormParameterStrA = Me.Name
                mFrmlo = New Frm_language
                ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it.
                ' Any other size value leaves the default start position.
                If myFormSize = "ORG" Then
                    mFrmlo.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mFrmlo.StartPosition = FormStartPosition.CenterScreen
                End If
                mFrmlo.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                mFrmlo.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_repardeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' and not passed on to the control that now has focus.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' Same path as F5 in the key handler, so the toolbar and keyboard print identically.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

#End Region

End Class
