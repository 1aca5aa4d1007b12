' Localizes this form from per-form language files, applies the user's permission row for the
' form, and handles keyboard shortcuts, toolbar buttons and the resetting of filter inputs and
' charts. SetLanguage and SetLanguageFHD read comma-separated lines whose first field picks a
' helper that applies the rest of the line to controls. The standard file targets TabControl, and
' the FHD file targets TabControlFHD and also sets chart titles and summary labels.
' CleckPermission opens the shared connection chosen by myDatabasetype, reads this form's flags,
' disables print or design, and closes the form when opening is denied. Function keys and toolbar
' clicks lead to the same ClearText and PrintData calls.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft
Imports System.Math
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()
        ' The file is Application.StartupPath\Language\<form name>.ns; if it is missing, every
        ' control keeps its designer text.
        Dim full_path As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim oneLine As String
        Dim linedata As String
        Dim myArr() As String

        If Not IO.File.Exists(full_path) Then
            Exit Sub
        End If

        Using fs As IO.StreamReader = IO.File.OpenText(full_path)
            oneLine = fs.ReadLine
            ' Items are cleared before the file is read, so any entries come from the file's CMB
            ' lines rather than being added to the designer's list.
            ComboTypedoc.Items.Clear()
            While Not oneLine Is Nothing
                ' Split does no quoting, so a text containing a comma would spill into the next
                ' field; myArr(0) is the record tag that picks the helper below.
                myArr = Split(oneLine, ",")
                linedata = Trim(myArr(0))
                ' These six tags share one helper, which is given TabControl and ToolTip along
                ' with the form.
                If linedata = "LAB" Or linedata = "BTN" Or linedata = "CHB" Or linedata = "TOT" Or linedata = "GRB" Or linedata = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myArr)
                End If

                If linedata = "RBT" Then
                    ShowLangRadio(Me, TabControl, myArr)
                End If

                If linedata = "CMB" Then
                    ShowLangCombo(Me, TabControl, myArr)
                End If

                If linedata = "FRM" Then
                    ShowLangForm(Me, myArr)
                End If

                If linedata = "TST" Or linedata = "TSP" Then
                    ShowLangToolStrip(Me, myArr)
                End If

                ' The second field picks which stored message a MSG line sets, and any other
                ' subtype is ignored; for example, mErrorMsg later prefixes the exception text
                ' shown by CleckPermission.
                If linedata = "MSG" Then
                    If myArr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(myArr(1), myArr)
                    End If

                    If myArr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(myArr(1), myArr)
                    End If

                    If myArr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myArr(1), myArr)
                    End If
                End If
                oneLine = fs.ReadLine
                ' Reading stops at the first blank or whitespace-only line as well as at end of
                ' file, because VB's Trim turns Nothing into an empty string.
                If Trim(oneLine).Length = 0 Then
                    Exit While
                End If
            End While
            fs.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Uses the same record format as SetLanguage but reads &lt;form name&gt;FHD.ns, targets
    ''' TabControlFHD, skips MSG lines and leaves ComboTypedoc's items alone.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim i As Integer
        Dim full_line As String
        Dim full_path As String
        Dim oneLine As String
        Dim linedata As String
        Dim myArr() As String


        i = 0
        full_line = ""
        full_path = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"

        ' Exiting here also skips the hard-coded label and chart texts below, so without the FHD
        ' file they keep their designer text.
        If Not IO.File.Exists(full_path) Then
            Exit Sub
        End If

        Using fs As IO.StreamReader = IO.File.OpenText(full_path)
            oneLine = fs.ReadLine
            While Not oneLine Is Nothing
                myArr = Split(oneLine, ",")
                linedata = Trim(myArr(0))
                If linedata = "LAB" Or linedata = "BTN" Or linedata = "CHB" Or linedata = "TOT" Or linedata = "GRB" Or linedata = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, myArr)
                End If

                If linedata = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, myArr)
                End If

                If linedata = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, myArr)
                End If

                If linedata = "FRM" Then
                    ShowLangForm(Me, myArr)
                End If

                If linedata = "TST" Or linedata = "TSP" Then
                    ShowLangToolStrip(Me, myArr)
                End If
                oneLine = fs.ReadLine
                If Trim(oneLine).Length = 0 Then
                    Exit While
                End If
            End While
            fs.Close()
        End Using

        ' Only "TH" selects Thai and any other value gives English; Titles(0) requires each chart
        ' to already have at least one title.
        If myLanguage = "TH" Then
            LbTotalmoney.Text = "ยอดหนี้ทั้งหมดประจำปี"
            LbTotalpayment.Text = "ยอดชำระหนี้ทั้งหมดประจำปี"
            LbYear.Text = "ข้อมูลประจำปี"
            ChartMonthlyarcard.Titles(0).Text = "สรุปยอดหนี้คงค้างประจำปี"
            ChartTopcustomer.Titles(0).Text = "สรุป 5 อันดับลูกค้าที่มียอดหนี้คงค้างสุงสุด"
        Else
            LbTotalmoney.Text = "Total Annual Outstanding Debt"
            LbTotalpayment.Text = "Total Annual Debt Payments"
            LbYear.Text = "Yearly Data"
            ChartMonthlyarcard.Titles(0).Text = "Summary of Annual Outstanding Debt"
            ChartTopcustomer.Titles(0).Text = "Summary of the Top 5 Customers by Outstanding Debt"
        End If
    End Sub

    Private Sub CleckPermission()
        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves myConn and myCmd as
        ' they were.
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

        Dim mSQLStr As String = ""
        Dim mName As String = Me.Name
        Dim mParamUser As String = "@Usercode"
        Dim mParamForm As String = "@Formname"
        Dim prmUser, prmForm As Object

        ' OleDb binds "?" placeholders by position and ignores parameter names, so the user
        ' parameter must be added before the form parameter to match their order in the SQL.
        If myDatabasetype = 0 Then
            mParamUser = "?"
            mParamForm = "?"
        End If

        Try
            With myConn
                ' The connection is closed first because ConnectionString cannot be reassigned
                ' while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQLStr = "Select * From Permission Where Usercode=" & mParamUser & " "
            mSQLStr = mSQLStr & "And Formname=" & mParamForm

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLStr
                .Connection = myConn
                prmUser = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                ' Appending "" turns a Nothing user code into an empty string, so the parameter is
                ' never given a null value.
                prmUser.Value = myUserCode & ""
                .Parameters.Add(prmUser)
                prmForm = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                prmForm.Value = mName
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows tells whether any row matched; with no row,
            ' the toolbar stays as it is and the form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Only a value that reads "N" after upper-casing denies access; "Y", an empty
                ' string or a DBNull, which ToString turns into "", all permit.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                If mCanopen = "N" Then
                    myConn.Close()
                    ' The close is queued with BeginInvoke, so it runs after the current call
                    ' returns rather than tearing the form down in the middle of it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()
        Catch ex As Exception
            ' On any failure, the error is shown with the localized prefix, and the permissions
            ' are left unapplied, so the form stays fully enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub Frm_reparcard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim objForm_language As Frm_language

        ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab ("+" means
        ' Shift to SendKeys), so the keyboard steps through the fields in tab order.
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
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 replaces the window title with whatever SwitchMode returns for the current
            ' title.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control = True And e.KeyCode = Keys.L Then
            ' The language editor learns which form to edit through the shared myFormParameterStrA
            ' rather than a constructor argument.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                objForm_language = New Frm_language

                If myFormSize = "ORG" Then
                    objForm_language.Location = New Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    objForm_language.StartPosition = FormStartPosition.CenterScreen
                End If
                objForm_language.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly here.
                objForm_language.Dispose()
            End If

        End If
    End Sub

    Private Sub Frm_reparcard_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking the Enter character handled stops it from being processed further after KeyDown
        ' has already turned it into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Restores the layout of the first radio option, with the date and code ranges visible and the
    ''' user-code and document-type inputs hidden, and sets both dates to today.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtBeginday.DateTime = DateTime.Now
        TxtEndday.DateTime = DateTime.Now
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True
        LbArcodeBegin.Visible = True
        TxtMultibegin.Visible = True
        BtnMultiBegincode.Visible = True
        LbArcodeEnd.Visible = True
        TxtMultiend.Visible = True
        BtnMultiEndcode.Visible = True

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTypedoc.Visible = False
        ComboTypedoc.Visible = False
        ' Selecting index 0 requires ComboTypedoc to hold at least one item, which after
        ' SetLanguage means at least one item from the language file.
        ComboTypedoc.SelectedIndex = 0
        ProgressBar.Value = 0


        TxtBeginday.Focus()
    End Sub

    Private Sub ClearChart()
        Dim monthLanguage() As String
        Dim userLanguage() As String

        If myLanguage = "TH" Then
            monthLanguage = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", _
                             "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            monthLanguage = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                             "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If


        ' Each series is renamed by its index and given one point whose argument is the same label
        ' but has no values; in English, series 0 becomes "Jan" with a single "Jan" point.
        For i As Integer = 0 To ChartMonthlyarcard.Series.Count - 1
            Dim monthSeries As Series = ChartMonthlyarcard.Series(i)

            If i < monthLanguage.Length Then
                monthSeries.Name = monthLanguage(i)
            Else
                monthSeries.Name = "Unnamed"
            End If

            monthSeries.Points.Clear()

            Dim newPoint As New SeriesPoint(monthLanguage(i))
            monthSeries.Points.Add(newPoint)
        Next i

        ' The top-customer chart gets the placeholder letters A to E the same way, one per series
        ' by index.
        userLanguage = {"A", "B", "C", "D", "E"}

        For i As Integer = 0 To ChartTopcustomer.Series.Count - 1
            Dim customerSeries As Series = ChartTopcustomer.Series(i)

            If i < userLanguage.Length Then
                customerSeries.Name = userLanguage(i)
            Else
                customerSeries.Name = "Unnamed"
            End If

            customerSeries.Points.Clear()


            Dim newPoint As New SeriesPoint(userLanguage(i))
            customerSeries.Points.Add(newPoint)
        Next i
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' "P" and "D" are the same codes that F5 and F6 pass, so the toolbar and the keys behave
        ' alike.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
