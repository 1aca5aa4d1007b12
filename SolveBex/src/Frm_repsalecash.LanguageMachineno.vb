' Sets up the cash-sales report form: it switches between two fixed layouts, loads control
' captions and message texts from per-form language files, checks the user's rights in the
' Permission table, resets the filter controls and payment charts, and fills the machine-number
' list from Cashhead. CleckPermission and SetMachineno share the connection, command and reader
' fields myConn, myCmd and mySqldr, and each rebuilds them for the current database type before
' use. In FHD mode the charts are reset before SetLanguageFHD runs, so its chart titles are
' applied to the freshly named series. Error messages use mErrorMsg, which SetLanguage reads from
' the language file.
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native

Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '  Language Data
    '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    Private Sub Formsizemode()
        ' Only the values "ORG" and "FHD" change anything. Any other value of myFormSize leaves
        ' the size and layout as designed.
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            ProgressBar.Location = New System.Drawing.Point(6, 498)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        ElseIf myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            ProgressBar.Location = New System.Drawing.Point(6, 768)
            GroupBoxConditionhead.Size = New System.Drawing.Size(510, 756)

            ' A year below 2500 is taken as Gregorian and converted to the Buddhist era by adding
            ' 543, so 2024 becomes 2567. A clock already set to a Buddhist-era year is used as it
            ' is.
            If Date.Now.Year < 2500 Then
                TxtSaleyear.Text = Date.Now.Year + 543
            Else
                TxtSaleyear.Text = Date.Now.Year
            End If
            ' The series are named first, and then SetLanguageFHD sets the chart titles and FHD
            ' labels.
            ClearChart()
            SetLanguageFHD()
        End If

    End Sub
    Private Sub SetLanguage()
        Dim mPath As String
        Dim myKey() As String
        Dim mOption As String
        Dim mLine As String

        ' The file is the startup folder's Language\<form name>.ns. If it is missing, the designer
        ' captions and the message variables stay as they are.
        mPath = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mPath) Then

            Exit Sub

        End If
        Using sr As StreamReader = File.OpenText(mPath)
            mLine = sr.ReadLine
            ' Both combos are emptied before any line of the file is applied.
            ComboDoctype.Items.Clear()
            ComboPaytype.Items.Clear()
            Do While Not mLine Is Nothing

                ' Each line is comma-separated. The first field selects the kind of entry, and the
                ' whole split array is passed to the helper for that kind.
                myKey = Split(mLine, ",")
                mOption = Trim(myKey(0))
                If mOption = "LAB" Or mOption = "BTN" Or mOption = "CHB" Or mOption = "TOT" Or mOption = "GRB" Or mOption = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, Me.ToolTip, myKey)

                End If
                If mOption = "RBT" Then

                    Call ShowLangRadio(Me, Me.TabControl, myKey)

                End If
                If mOption = "CMB" Then

                    Call ShowLangCombo(Me, Me.TabControl, myKey)

                End If
                If mOption = "FRM" Then

                    Call ShowLangForm(Me, myKey)

                End If
                If mOption = "TST" Or mOption = "TSP" Then

                    Call ShowLangToolStrip(Me, myKey)

                End If

                If mOption = "MSG" Then

                    ' For MSG lines, the second field picks which message variable gets the text.
                    ' Unknown keys are ignored, and a line with only one field would fail on
                    ' myKey(1).
                    If myKey(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(myKey(1), myKey)
                    End If

                    If myKey(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(myKey(1), myKey)
                    End If

                    If myKey(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(myKey(1), myKey)
                    End If

                    If myKey(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(myKey(1), myKey)
                    End If

                    If myKey(1) = "ERR" Then

                        mErrorMsg = ShowLangMSG(myKey(1), myKey)
                    End If
                End If

                mLine = sr.ReadLine
                ' Strings.Trim returns an empty string for Nothing, so this stops the loop both at
                ' end of file and at the first blank line. Lines after a blank line are never
                ' read.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using

    End Sub
    Private Sub SetLanguageFHD()
        Dim mPath As String
        Dim myKey() As String
        Dim mOption As String
        Dim mLine As String
        Dim n As Integer = 0
        Dim st As String = ""

        ' Reads <form name>FHD.ns and applies it to TabControlFHD instead of TabControl. MSG lines
        ' are not handled here, so message texts come only from SetLanguage.
        mPath = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(mPath) Then

            Exit Sub

        End If
        Using sr As StreamReader = File.OpenText(mPath)
            mLine = sr.ReadLine
            Do While Not mLine Is Nothing

                myKey = Split(mLine, ",")
                mOption = Trim(myKey(0))
                If mOption = "LAB" Or mOption = "BTN" Or mOption = "CHB" Or mOption = "TOT" Or mOption = "GRB" Or mOption = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, Me.ToolTip, myKey)
                End If
                If mOption = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, myKey)
                End If
                If mOption = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, myKey)
                End If
                If mOption = "FRM" Then
                    Call ShowLangForm(Me, myKey)
                End If
                If mOption = "TST" Or mOption = "TSP" Then
                    Call ShowLangToolStrip(Me, myKey)
                End If
                mLine = sr.ReadLine
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
        ' These captions are set after the file is read, so they override any text the FHD file
        ' gave these labels and chart titles. Any language other than "TH" gets English.
        If myLanguage = "TH" Then
            LbQuanmainsale.Text = "จำนวนขายหลัก"
            LbQuanpos.Text = "จำนวนขายหน้าร้าน"
            LbTotalmainsale.Text = "ยอดขายหลัก"
            LbTotalpos.Text = "ยอดขายหน้าร้าน"
            LbSaleyear.Text = "ข้อมูลประจำปี"
            ChartQuanpayment.Titles(0).Text = "สรุปจำนวนเอกสารแยกตามชนิดการขำระเงินประจำปี"
            ChartTotalpayment.Titles(0).Text = "สรุปยอดเงินรวมแยกตามชนิดการขำระเงินประจำปี"
        Else
            LbQuanmainsale.Text = "Sales Quantitys"
            LbQuanpos.Text = "POS Quantity"
            LbTotalmainsale.Text = "Total Main Sales"
            LbTotalpos.Text = "Total POS"
            LbSaleyear.Text = "Yearly Data"
            ChartQuanpayment.Titles(0).Text = "Summary of the number of annual payment types"
            ChartTotalpayment.Titles(0).Text = "Summary of totals by annual payment type"
        End If

    End Sub
    Private Sub CleckPermission()
        ' The provider comes from myDatabasetype: 0 is Access, 1 is SQL Server, and 2 is MySQL.
        ' Any other value keeps whatever connection and command objects already exist.
        Select Case myDatabasetype
            Case 0 ')//Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ')//MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 ')//MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mModulename As String = Me.Name

        Try
            With myConn
                ' An open connection is closed first, because its connection string can only be
                ' changed while closed.
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With
            '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            '  Check Permission
            '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            mSql = "Select * From Permission Where Usercode=@Usercode "
            mSql = mSql & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                ' The user code and form name are passed as parameters, so one Permission row per
                ' user and form governs this screen.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mModulename)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. If there is no row, the flags keep their
            ' earlier values and the print and design buttons stay enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Values are upper-cased first, so "n" and "N" both deny the right.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke queues the Close on the message loop, so the form closes after
                    ' the current handler returns instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Puts the filter back to its default state: a single begin date of today, the first document
    ''' type, and the multi-date, machine, round and pay-type inputs hidden. ComboDoctype must hold
    ''' at least one item for SelectedIndex = 0.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbMultibegin.Visible = False
        LbMachineno.Visible = False
        LbRoundcode.Visible = False
        LbDoctype.Visible = True
        LbPaytype.Visible = False

        TxtBeginday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultibegin.Visible = False
        ComboDoctype.Visible = True
        ComboDoctype.SelectedIndex = 0
        ComboMachineno.Visible = False
        ComboRoundcode.Visible = False
        ComboPaytype.Visible = False

        BtnSeekBegin.Visible = False
        BtnRoundcoderefresh.Visible = False
        BtnMachinenorefresh.Visible = False
        ProgressBar.Value = 0

        ' The machine and round-code lists are reloaded from the database on every clear, before
        ' the first option button is rechecked.
        Call SetMachineno()
        Call SetRoundcode()
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Resets both payment charts. Each series is renamed to one of four payment types in the
    ''' current language and left with a single point whose argument is that same name.
    ''' </summary>
    Private Sub ClearChart()
        Dim arr() As String

        If myLanguage = "TH" Then
            Dim myPaytypeth() As String = {"เงินสด", "บัตรเคดิต", "เงินโอน", "อื่นๆ"}
            arr = myPaytypeth
        Else
            Dim myPaytypeen() As String = {"Cash", "Credit card", "Money transfer", "Other"}
            arr = myPaytypeen
        End If

        Dim i As Integer
        For i = 0 To ChartQuanpayment.Series.Count - 1
            Dim sr As Series = ChartQuanpayment.Series(i)
            If i < arr.Length Then
                sr.Name = arr(i)
            Else
                sr.Name = "Unnamed"
            End If
            sr.Points.Clear()
            ' The point is built with only an argument and no value, so series i shows an empty
            ' slot labelled with its payment type, such as "Cash" for series 0.
            Dim dataPoint As New SeriesPoint(arr(i))
            sr.Points.Add(dataPoint)
        Next

        Dim j As Integer
        ' Same naming and reset as above, applied to the totals chart.
        For j = 0 To ChartTotalpayment.Series.Count - 1
            Dim tt As Series = ChartTotalpayment.Series(j)
            If j < arr.Length Then
                tt.Name = arr(j)
            Else
                tt.Name = "Unnamed"
            End If
            tt.Points.Clear()
            Dim dataPoint As New SeriesPoint(arr(j))
            tt.Points.Add(dataPoint)
        Next


    End Sub
    ''' <summary>
    ''' Lets the user re-query the machine list without clearing the other filters.
    ''' </summary>
    Private Sub BtnMachinenorefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnMachinenorefresh.Click
        Call SetMachineno()
    End Sub

    ''' <summary>
    ''' Fills ComboMachineno with the distinct machine numbers found in Cashhead, in sorted order.
    ''' It uses the shared connection fields, rebuilt for the current database type.
    ''' </summary>
    Private Sub SetMachineno()

        Select Case myDatabasetype
            Case 0 ')//Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                Dim myDtr As System.Data.OleDb.OleDbDataReader
            Case 1 ')//MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
                Dim dtr As System.Data.SqlClient.SqlDataReader
            Case 2 ')//MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                Dim dtr As MySql.Data.MySqlClient.MySqlDataReader
        End Select
        Dim mSql As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With
            ' Grouping by Machineno returns each machine number once, ordered for the drop-down.
            mSql = "Select Machineno From Cashhead Group By Machineno  Order By Machineno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboMachineno.Items.Clear()
            Do While mySqldr.Read()
                ' Empty values are skipped. DBNull converts to an empty string with ToString, so
                ' null machine numbers are skipped too.
                If mySqldr.Item("Machineno").ToString <> "" Then
                    ComboMachineno.Items.Add(mySqldr.Item("Machineno"))
                End If
            Loop

            mySqldr.Close()
            ' The first machine is selected only when the list is not empty. Otherwise the combo
            ' has no selection.
            If ComboMachineno.Items.Count > 0 Then ComboMachineno.SelectedIndex = 0
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The Finally block runs on both paths, so the connection ends closed and the wait
            ' cursor is always restored.
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Despite its name, this handles the round-code refresh button and reloads the round codes.
    ''' </summary>
    Private Sub BtnLocationrefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRoundcoderefresh.Click
        Call SetRoundcode()
    End Sub
End Class
