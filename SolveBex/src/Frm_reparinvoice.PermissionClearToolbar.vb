' Handles the report form's permission check, keyboard shortcuts, reset of the input fields and
' monthly charts, and its toolbar buttons. CleckPermission opens a connection for the configured
' database type, reads the current user's row for this form and, from its Y/N flags, disables
' printing or design or closes the form. Keys and toolbar share one path: F5 and Print call
' PrintData with "P", F6 and Design with "D", and the keys check the same Enabled flags the
' permission check sets. ClearText returns the filters to date-range mode, and ClearChart relabels
' both monthly charts.
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    Private Sub CleckPermission()
        ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server, 2 MySQL; any other value
        ' leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim mForm As String
        mForm = Me.Name

        Try
            With myConn
                ' Closing first lets a shared connection left open be reused, since
                ' ConnectionString can only be changed while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" markers by position, so the parameters must be added in this order,
            ' user code then form name; the parameter names matter only for the other providers.
            strSql = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            strSql = strSql & "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                Dim mParUser As Object = .CreateParameter()
                mParUser.ParameterName = "@Usercode"
                mParUser.Value = myUserCode
                .Parameters.Add(mParUser)
                Dim mParForm As Object = .CreateParameter()
                mParForm.ParameterName = "@Formname"
                mParForm.Value = mForm
                .Parameters.Add(mParForm)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used; when no row comes back, the three flags keep
            ' their previous values and the toolbar stays as designed.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Flags are upper-cased before comparing, so "n" also denies; any other value,
                ' including empty, allows.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is posted with BeginInvoke so the form closes after the current event
                ' finishes rather than during it.
                If mCanopen = "N" Then myConn.Close() : Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()

        Catch ex As Exception
            ' Errors are shown and swallowed, leaving the toolbar in its prior state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves back with Shift+Tab; F5 and F6 check the same
    ''' Enabled state the permission check sets, so a denied user cannot reach print or design from
    ''' the keyboard.
    ''' </summary>
    Private Sub Frm_reparinvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            If ToolStripPrint.Enabled Then PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            If ToolStripDesign.Enabled Then PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mLang As New Frm_language
                If myFormSize = "ORG" Then mLang.Location = New System.Drawing.Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then mLang.StartPosition = FormStartPosition.CenterScreen
                mLang.ShowDialog()
                mLang.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_reparinvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so the character is not passed on after KeyDown has already
        ' turned it into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' Resets to date-range mode: both dates become today, the date fields are shown and the
        ' code-range fields are emptied and hidden.
        RadioButton1.Checked = True

        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        LbBeginday.Visible = True : TxtBeginday.Visible = True
        LbEndday.Visible = True : TxtEndday.Visible = True
        LbArcodeBegin.Visible = False : TxtMultibegin.Visible = False : BtnMultiBegincode.Visible = False
        LbArcodeEnd.Visible = False : TxtMultiend.Visible = False : BtnMultiEndcode.Visible = False

        ProgressBar.Value = 0
        TxtBeginday.Focus()
    End Sub
    Private Sub ClearChart()
        Dim myMonth As String()
        If myLanguage = "TH" Then
            myMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            myMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If

        ' Each series takes the month label at its index, e.g. series 0 becomes "Jan" or its Thai
        ' form, and its points are replaced by a single point whose argument is that label.
        For i As Integer = 0 To ChartMonthlycount.Series.Count - 1
            Dim s As Series = ChartMonthlycount.Series(i)

            If (i < myMonth.Length) Then
                s.Name = myMonth(i)
            Else
                s.Name = "Unnamed"
            End If
            s.Points.Clear()

            Dim p As New SeriesPoint(myMonth(i))
            s.Points.Add(p)
        Next i

        ' Same relabelling for the amount chart, so both charts line up month by month.
        For i As Integer = 0 To ChartMonthlyamount.Series.Count - 1
            Dim s As Series = ChartMonthlyamount.Series(i)

            If (i < myMonth.Length) Then
                s.Name = myMonth(i)
            Else
                s.Name = "Unnamed"
            End If
            s.Points.Clear()

            Dim p As New SeriesPoint(myMonth(i))
            s.Points.Add(p)
        Next i
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' "P" and "D" tell PrintData whether to print or open the designer.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub


End Class
