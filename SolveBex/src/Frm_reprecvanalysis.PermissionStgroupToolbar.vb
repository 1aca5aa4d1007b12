' Holds the setup and toolbar logic of the yearly goods-received analysis form. SetLanguageFHD
' applies caption overrides from a per-form language file, then sets fixed Thai or English labels
' and chart titles. CleckPermission and SetStgroupcode open a connection on the shared
' myConn/myCmd objects, which are rebuilt for the provider chosen by myDatabasetype, so they must
' not overlap. ClearText puts the filters back to year-only mode and fills the group combo, whose
' "code = description" items GetStgroupcode later splits. Keyboard shortcuts and toolbar buttons
' send the user to ClearText, PrintData and the lookup dialogs.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System
Imports System.Math
Imports DevComponents.DotNetBar
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports Microsoft.VisualBasic
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguageFHD()
        Dim vFlds As Integer = 0
        Dim vLangtext As String = ""
        Dim vFilename As String

        ' The file name is the form's Name plus "FHD.ns" in the Language folder under the
        ' executable; if the file is missing, the method returns before the fixed labels below are
        ' set.
        vFilename = Application.StartupPath & "\Language\" & Name & "FHD.ns"
        If Not File.Exists(vFilename) Then
            Exit Sub
        End If

        Using sr As StreamReader = File.OpenText(vFilename)
            Dim s As String
            Dim temp() As String
            Dim mArray As String
            s = sr.ReadLine
            ' Each line is comma-separated and its first field is a tag that picks the handler,
            ' and the whole split array goes to that handler. Reading stops at end of file or at
            ' the first blank line, because Trim of Nothing gives an empty string.
            Do While (Not s Is Nothing)
                temp = Split(s, ",")
                mArray = Trim(temp(0))
                If mArray = "LAB" Or mArray = "BTN" Or mArray = "CHB" Or mArray = "TOT" Or mArray = "GRB" Or mArray = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, temp)
                If mArray = "RBT" Then ShowLangRadio(Me, TabControlFHD, temp)
                If mArray = "CMB" Then ShowLangCombo(Me, TabControlFHD, temp)
                If mArray = "FRM" Then ShowLangForm(Me, temp)
                If mArray = "TST" Or mArray = "TSP" Then ShowLangToolStrip(Me, temp)
                s = sr.ReadLine()

                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
        '================================================== Form Language
        If myLanguage = "TH" Then
            LbGrandtotal.Text = "ยอดซื้อสินค้าประจำปี"
            LbCashrecv.Text = "ยอดซื้อสินค้าเงินสด"
            LbCreditrecv.Text = "ยอดซื้อสินค้าเงินเชื่อ"
            LbOtherrecv.Text = "ยอดซื้อสินค้าเงินอื่นๆ"
            LbRecvyear.Text = "ข้อมูลประจำปี"
            ChartTopfivestcode.Titles(0).Text = "สรุป 5 อันดับสินค้าที่มีการซื้อสูงสุด"
            ChartTopfivestgroupcode.Titles(0).Text = "สรุป 5 อันดับกลุ่มสินค้าที่มีการซื้อสินค้าสูงสุด"
        Else
            LbGrandtotal.Text = "Annual Goods Received"
            LbCashrecv.Text = "Cash"
            LbCreditrecv.Text = "Credit"
            LbOtherrecv.Text = "Other"
            LbRecvyear.Text = "Yearly Data"
            ChartTopfivestcode.Titles(0).Text = "Top 5 received products"
            ChartTopfivestgroupcode.Titles(0).Text = "Top 5 received products by Group"
        End If
    End Sub

    Private Sub CleckPermission()

        ' Provider choice: 0 is OleDb, 1 is SQL Server, 2 is MySQL. Any other value leaves myConn
        ' and myCmd as they were before.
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
        Dim vSqlstr As String = ""
        Dim vFrmName As String

        vFrmName = Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'Check Permission
            If myDatabasetype = 0 Then
                vSqlstr = "Select * From Permission Where Usercode=? "
                vSqlstr = vSqlstr & "And Formname=?"
            Else
                vSqlstr = "Select * From Permission Where Usercode=@Usercode "
                vSqlstr = vSqlstr & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                AddCmdParameter(myCmd, "@Usercode", myUserCode)
                AddCmdParameter(myCmd, "@Formname", vFrmName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. With no row, all toolbar buttons stay enabled
            ' and the form stays open.
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                'มีสิทธิ์
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The close is queued with BeginInvoke, so it runs after the current handler
                ' returns rather than inside it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works for any of the three providers through IDbCommand. A Nothing value is sent as an empty
    ''' string instead of a null parameter.
    ''' </summary>
    Private Sub AddCmdParameter(ByVal vCmd As Object, ByVal vName As String, ByVal vValue As Object)
        Dim vParam As IDbDataParameter = CType(vCmd, IDbCommand).CreateParameter
        vParam.ParameterName = vName
        vParam.Value = If(vValue, CObj(""))
        CType(vCmd, IDbCommand).Parameters.Add(vParam)
    End Sub

    Private Sub Frm_reprecvanalysis_KeyDown(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.KeyEventArgs) _
                            Handles Me.KeyDown

        ' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab, so the
        ' keyboard can walk the filter fields.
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
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim ofrmlng As New Frm_language
                If myFormSize = "ORG" Then ofrmlng.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then ofrmlng.StartPosition = FormStartPosition.CenterScreen
                ofrmlng.ShowDialog()
                ofrmlng.Dispose()
            End If
        End If

    End Sub

    Private Sub Frm_reprecvanalysis_KeyPress(ByVal sender As System.Object, _
                           ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                           Handles Me.KeyPress
        ' Enter is already turned into Tab in KeyDown. Marking it handled here stops the key from
        ' being processed again as a character.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form to year mode: only the year field is shown, and the product, group,
    ''' date-range and top-N controls are hidden. The group combo is reloaded from the database.
    ''' </summary>
    Private Sub ClearText()
        RadioButton1.Checked = True
        TxtStcode.Text = ""
        SetStgroupcode()
        ' The default year is in the Buddhist Era, which is the Gregorian year plus 543. Only
        ' English with an en-GB culture switches it to the Gregorian year.
        TxtYear.Text = Now.Year + 543
        If myLanguage = "EN" Then
            Dim PrvCultureInfo As String
            PrvCultureInfo = System.Globalization.CultureInfo.CurrentCulture.ToString
            If PrvCultureInfo = "en-GB" Then
                TxtYear.Text = Year(Date.Now)
            End If
        End If

        LbStcode.Visible = False
        LbStgroupcode.Visible = False
        TxtStcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekStcode.Visible = False
        BtnStgrouprefresh.Visible = False
        LbYear.Visible = True
        TxtYear.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = False
        TxtEndday.Visible = False

        ProgressBar.Value = 0

        TxtYear.Focus()

        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        ' The top-N count goes back to 30 even though its control is hidden in this mode.
        TxtTop.Value = 30
        ComboTop.Visible = False

    End Sub

    ''' <summary>
    ''' Gives each of the first five series in both charts the name A to E and one placeholder point
    ''' with that same argument, clearing any earlier points.
    ''' </summary>
    Private Sub ClearChart()
        Dim mRadioName() As String = {"A", "B", "C", "D", "E"}
        For g As Integer = 0 To ChartTopfivestcode.Series.Count - 1
            Dim vSeries As Series = ChartTopfivestcode.Series(g)
            If g < mRadioName.Length Then
                vSeries.Name = mRadioName(g)
            Else
                vSeries.Name = "Unnamed"
            End If
            vSeries.Points.Clear()
            Dim vPoint As New DevExpress.XtraCharts.SeriesPoint(mRadioName(g))
            vSeries.Points.Add(vPoint)
        Next g

        For g As Integer = 0 To ChartTopfivestgroupcode.Series.Count - 1
            Dim vSeries As Series = ChartTopfivestgroupcode.Series(g)
            If g < mRadioName.Length Then
                vSeries.Name = mRadioName(g)
            Else
                vSeries.Name = "Unnamed"
            End If
            vSeries.Points.Clear()
            Dim vPoint As New DevExpress.XtraCharts.SeriesPoint(mRadioName(g))
            vSeries.Points.Add(vPoint)
        Next g
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekStcode.Click
        Dim ofrmSKcode As New Frm_seekstcode
        If myFormSize = "ORG" Then ofrmSKcode.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then ofrmSKcode.StartPosition = FormStartPosition.CenterScreen
        ' The lookup dialog reports its pick through the shared myFormParameterStrA. A blank value
        ' leaves the product code unchanged.
        ofrmSKcode.ShowDialog(Me)
        ofrmSKcode.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtStcode.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnStgrouprefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStgrouprefresh.Click
        Call SetStgroupcode()
    End Sub

    Private Sub SetStgroupcode()
        Dim vSqlstr As String = ""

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
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Groups are listed in code order after a leading "ALL" entry. Each item is "code =
            ' description", the format GetStgroupcode relies on.
            vSqlstr = "Select * From Stgroupcode Order By Stgroupcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read        'ทำการอ่าน record ถัดไปเรื่อย ๆ ตราบใดที่มียัง record อื่นๆเหลืออยู่
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The connection is closed again here, so it is released on both the success and the
            ' error path.
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Scans the combo text from its end down to position 1 without stopping, so the leftmost "="
    ''' decides the result: everything before it, without the space. For "A01 = Tools" the "=" is at
    ''' position 5 and Mid(text, 1, 3) gives "A01". "ALL" has no "=", so the result is an empty
    ''' string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mPos As Integer = 0
        GetStgroupcode = ""
        For mPos = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mPos, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mPos - 2)
            End If
        Next
    End Function

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' "P" asks PrintData to print the report; the Design button below passes "D" for design
        ' mode, the same codes F5 and F6 use.
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
