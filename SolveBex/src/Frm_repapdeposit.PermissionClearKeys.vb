' Supports a deposit-payment report form. It applies captions from a language file, reads the
' current user's permission row to disable print or design or to close the form, and resets the
' filter inputs and both charts to their defaults. It also routes shortcut keys and toolbar clicks
' to clear, print, design, close or the language editor. The permission flags set by
' CleckPermission are shared state: the F5 and F6 shortcuts check them, so printing and designing
' stay allowed unless a flag holds "N".
Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Partial Public Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the form's FHD language file. Each line is comma-separated, and its first field is a
    ''' control-type code that selects the helper applying the rest of the line. If the file is
    ''' missing, the method returns early and the hard-coded captions at the end are never set.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim vnum As Integer = 0
        Dim vstrline As String = ""
        Dim vlanfilename As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(vlanfilename) Then
            Exit Sub
        End If
        Dim vlanstreamreader As StreamReader = File.OpenText(vlanfilename)
        Try
            vstrline = vlanstreamreader.ReadLine
            Do Until vstrline Is Nothing
                Dim larr() As String = Split(vstrline, ",")
                Dim lchk As String = Trim(larr(0))
                If lchk = "LAB" Or lchk = "BTN" Or lchk = "CHB" Or lchk = "TOT" Or lchk = "GRB" Or lchk = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, larr)
                End If
                If lchk = "RBT" Then ShowLangRadio(Me, TabControlFHD, larr)
                If lchk = "CMB" Then ShowLangCombo(Me, TabControlFHD, larr)
                If lchk = "FRM" Then ShowLangForm(Me, larr)
                If lchk = "TST" Or lchk = "TSP" Then ShowLangToolStrip(Me, larr)
                vstrline = vlanstreamreader.ReadLine
                ' Trim turns Nothing into an empty string, so reading stops at end of file or at
                ' the first blank line. Any lines after a blank line are ignored.
                If Trim(vstrline).Length = 0 Then Exit Do
            Loop
            vlanstreamreader.Close()
        Finally
            If Not vlanstreamreader Is Nothing Then DirectCast(vlanstreamreader, IDisposable).Dispose()
        End Try
        ' These captions are set after the file is applied, so they override any file entries for
        ' the same labels.
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดจ่ายเงินมัดจำประจำปี"
            LbTotaldoc.Text = "จำนวนเอกสาร"
            LbYearchart.Text = "ข้อมูลประจำปี"
            ChartProfit.Titles(0).Text = "สรุปยอดจ่ายเงินมัดจำประจำปี"
            ChartTopSuppliers.Titles(0).Text = "สรุป 5 อันดับผู้จำหน่ายที่มียอดจ่ายเงินมัดจำสูงสุด"
        Else
            LbGrandtotal.Text = "Annual Deposit Payment"
            LbTotaldoc.Text = "Total Documents"
            LbYearchart.Text = "Yearly Data"
            ChartProfit.Titles(0).Text = "Annual Deposit Payment Summary"
            ChartTopSuppliers.Titles(0).Text = "Top 5 Vendors Annual Deposit Payments Summary"
        End If
    End Sub
    ''' <summary>
    ''' myDatabasetype selects the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other
    ''' value leaves myConn and myCmd as they were before.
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
        Dim vSQL As String = ""
        Dim vFormName As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim vParamUser As String = "@Usercode"
            Dim vParamForm As String = "@Formname"
            ' OleDb only supports positional "?" markers. Because of that, the user parameter must
            ' be added before the form parameter to match their order in the SQL.
            If myDatabasetype = 0 Then
                vParamUser = "?"
                vParamForm = "?"
            End If
            vSQL = "Select * From Permission Where Usercode=" & vParamUser & " "
            vSQL = vSQL & "And Formname=" & vParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQL
                .Connection = myConn
                .Parameters.Clear()
                Dim vPrmUser As Object = .CreateParameter()
                vPrmUser.ParameterName = "@Usercode"
                vPrmUser.Value = myUserCode
                .Parameters.Add(vPrmUser)
                Dim vPrmForm As Object = .CreateParameter()
                vPrmForm.ParameterName = "@Formname"
                vPrmForm.Value = vFormName
                .Parameters.Add(vPrmForm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. HasRows is false when no permission row exists,
            ' and in that case the controls and flags are left unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' The values were upper-cased, so a stored "n" also disables the action. Disabling
                ' the toolbar buttons also blocks their click handlers below.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close, so the form closes after the current message is
                ' handled rather than inside this call.
                If mCanopen = "N" Then myConn.Close() : Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any failure, the error is shown and the connection closed. The flags keep
            ' whatever values they had before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the filter to date-range mode. Both date pickers show today, the range and user code
    ''' fields are hidden and emptied, progress is reset, and the first radio option is selected.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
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
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Names each profit series by its index, so index 0 becomes "Jan" and index 11 becomes "Dec".
    ''' With 13 series, the thirteenth would be "Unnamed". Each series is then given one point whose
    ''' argument is its name, and the top-supplier chart gets the placeholders A to E the same way.
    ''' </summary>
    Private Sub ClearChart()
        Dim month() As String
        Dim supplier() As String
        If myLanguage = "TH" Then
            month = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
        Else
            month = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
        End If
        For i As Integer = 0 To ChartProfit.Series.Count - 1
            Dim series As Series = ChartProfit.Series(i)
            If i < month.Length Then
                series.Name = month(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim newPt = New SeriesPoint(series.Name)
            series.Points.Add(newPt)
        Next
        supplier = New String() {"A", "B", "C", "D", "E"}
        For i As Integer = 0 To ChartTopSuppliers.Series.Count - 1
            Dim series As Series = ChartTopSuppliers.Series(i)
            If i < supplier.Length Then
                series.Name = supplier(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim newPt = New SeriesPoint(series.Name)
            series.Points.Add(newPt)
        Next
    End Sub
    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends "+{Tab}", which is Shift+Tab, to
    ''' move back. F5 and F6 honour the permission flags, while the toolbar buttons rely on being
    ''' disabled instead.
    ''' </summary>
    Private Sub Frm_repapdeposit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            If mCanprint <> "N" Then PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            If mCandesign <> "N" Then PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor unless myVersion is "SS". The form name is passed
            ' to it through the shared myFormParameterStrA.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim form4 As New Frm_language
                ' "ORG" places the editor at the stored screen coordinates and "FHD" centres it.
                ' Any other size value keeps the editor's default position.
                If myFormSize = "ORG" Then
                    form4.Location = New System.Drawing.Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    form4.StartPosition = FormStartPosition.CenterScreen
                End If
                form4.ShowDialog()
                form4.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_repapdeposit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so it is not also delivered as a character to the focused
        ' control, since KeyDown has already turned it into Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' The toolbar print button passes "P" and the design button passes "D" to the same PrintData
    ''' routine that F5 and F6 use.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
