Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads this form's captions from Language\&lt;form name&gt;.ns beside the executable and does
    ''' nothing if that file is absent. Each line is split on commas, and its first field, trimmed,
    ''' is a tag that picks the helper applying the rest of the line. Lines with unknown tags are
    ''' skipped.
    ''' </summary>
    Private Sub SetLanguage()
        Dim StrFileName As String
        StrFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(StrFileName) Then
            Exit Sub
        End If

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(StrFileName)
            Dim MyLine As String
            MyLine = MyReader.ReadLine()
            While Not (MyLine Is Nothing)
                Dim MyString() = Split(MyLine, ",")
                Dim MyControl As String = Trim(MyString(0))
                ' All six of these tags go through ShowLangText, which also receives the main
                ' TabControl and the ToolTip.
                If MyControl = "LAB" Or MyControl = "BTN" Or MyControl = "CHB" Or MyControl = "TOT" Or MyControl = "GRB" Or MyControl = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, MyString)
                End If

                If MyControl = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, MyString)
                End If

                If MyControl = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, MyString)
                End If

                If MyControl = "FRM" Then
                    Call ShowLangForm(Me, MyString)
                End If

                If MyControl = "TST" Or MyControl = "TSP" Then
                    Call ShowLangToolStrip(Me, MyString)
                End If

                ' A MSG line needs a second field, because MyString(1) is read directly. That key
                ' picks which message field takes the text. A key outside these eight is ignored
                ' and leaves the message as it was.
                If MyControl = "MSG" Then
                    If MyString(1) = "ADD" Then mAddMsg = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "EDT" Then mEditMsg = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "DEL" Then mDeleteMsg = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "DUP" Then mDupMsg = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(MyString(1), MyString)
                    If MyString(1) = "ERR" Then mErrorMsg = ShowLangMSG(MyString(1), MyString)
                End If

                MyLine = MyReader.ReadLine()
                ' At end of file ReadLine gives Nothing, and VB's Trim turns that into an empty
                ' string, so this check ends the loop there. A blank line in the middle of the
                ' file also stops reading, so any lines after it are never applied.
                If Trim(MyLine).Length = 0 Then
                    Exit While
                End If
            End While
            MyReader.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Works like SetLanguage, but reads &lt;form name&gt;FHD.ns, applies the entries to
    ''' TabControlFHD and handles no MSG lines.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim StrFileName As String
        Dim i As Integer = 0
        Dim MyControl As String = ""
        StrFileName = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not System.IO.File.Exists(StrFileName) Then
            Exit Sub
        End If

        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(StrFileName)
            Dim MyLine As String
            MyLine = MyReader.ReadLine()
            While Not (MyLine Is Nothing)
                Dim MyString() = Split(MyLine, ",")
                MyControl = Trim(MyString(0))
                If MyControl = "LAB" Or MyControl = "BTN" Or MyControl = "CHB" Or MyControl = "TOT" Or MyControl = "GRB" Or MyControl = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, MyString)
                End If

                If MyControl = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, MyString)
                End If

                If MyControl = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, MyString)
                End If

                If MyControl = "FRM" Then
                    Call ShowLangForm(Me, MyString)
                End If

                If MyControl = "TST" Or MyControl = "TSP" Then
                    Call ShowLangToolStrip(Me, MyString)
                End If

                MyLine = MyReader.ReadLine()
                If Trim(MyLine).Length = 0 Then
                    Exit While
                End If
            End While
            MyReader.Close()
        End Using

        ' Runs after the file is read, so these three labels and two chart titles always end up
        ' with this fixed text, whatever the file set. Thai is used when myLanguage is "TH" and
        ' English otherwise. Each chart must already have at least one title for Titles(0).
        If myLanguage = "TH" Then
            LbRecvquan.Text = "จำนวนเอกสารใบรับสินค้าประจำปี"
            LbRecvcancel.Text = "จำนวนเอกสารยกเลิกใบรับสินค้า"
            LbRecvyear.Text = "ข้อมูลประจำปี"
            ChartTopfivesum.Titles(0).Text = "สรุป 5 อันดับผู้จำหน่ายที่มียอดซื้อสินค้าสูงสุด"
            ChartTopfivequan.Titles(0).Text = "สรุป 5 อันดับผู้จำหน่ายที่มีจำนวนเอกสารการซื้อสินค้าสูงสุด"
        Else
            LbRecvquan.Text = "Annual Receipt of Goods"
            LbRecvcancel.Text = "Number of Canceled Goods Receipt Documents"
            LbRecvyear.Text = "Yearly Data"
            ChartTopfivesum.Titles(0).Text = "Top 5 Suppliers with the Highest Goods Receipt Value"
            ChartTopfivequan.Titles(0).Text = "Top 5 Suppliers with the Highest Number of Goods Receipt Documents"
        End If
    End Sub
    Private Sub CleckPermission()
        ' myDatabasetype 0, 1 and 2 select OleDb, SqlClient and the MySQL client. Any other value
        ' leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim StrFormName As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Permission Where Usercode=@Usercode "
            mSql = mSql & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' OleDb binds parameters by position rather than by name, so these must be added
                ' in the same order as the placeholders in mSql.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", StrFormName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. When no row matches, nothing is disabled and
            ' the form stays open.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The flags are upper-cased and compared only with "N", so "n" also denies a
                ' right. Any other value, empty included, keeps it.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is queued with BeginInvoke, so the form shuts after the current
                    ' handler returns instead of part-way through it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the form back to the date-only layout with both dates set to today. It then reloads
    ''' both lists from the database and selects the first report mode.
    ''' </summary>
    Private Sub ClearText()
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.DateTime = Date.Now()
        TxtEndday.DateTime = Date.Now()
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        BtnRefreshStgroup.Visible = False
        ProgressBar.Value = 0
        SetLocationcode()
        SetStgroupcode()
        RadioButton1.Checked = True
    End Sub
    ''' <summary>
    ''' Series i, from 0 to 4, in each chart is renamed to the i-th letter. Its points are replaced
    ''' by a single point whose argument is that same letter.
    ''' </summary>
    Private Sub ClearChart()
        Dim ChartData As String() = New String() {"A", "B", "C", "D", "E"}

        For i As Integer = 0 To ChartTopfivesum.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTopfivesum.Series(i)
            If i < ChartData.Length Then
                series.Name = ChartData(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim point As New SeriesPoint(ChartData(i))
            series.Points.Add(point)
        Next

        For i As Integer = 0 To ChartTopfivequan.Series.Count - 1
            Dim series As DevExpress.XtraCharts.Series = ChartTopfivequan.Series(i)
            If i < ChartData.Length Then
                series.Name = ChartData(i)
            Else
                series.Name = "Unnamed"
            End If
            series.Points.Clear()
            Dim point As New SeriesPoint(ChartData(i))
            series.Points.Add(point)
        Next
    End Sub
    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub
    ''' <summary>
    ''' Fills ComboLocationmain from the Locationcode table, sorted by code.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim mSql As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' The connection used below comes from this second Select Case, and the command comes from
        ' the first.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboLocationmain.Items.Clear()
            ' "ALL" goes in at index 0 before the rows, so the count check below always passes
            ' once the query succeeds.
            ComboLocationmain.Items.Add("ALL")
            While mySqldr.Read
                ' Each item is written as "code = description", the format GetLocationcode cuts
                ' apart again.
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboLocationmain.Items.Count > 0 Then
                ' In branch mode the whole list, "ALL" included, is replaced by one entry for the
                ' user's own location. This limits the report to that branch.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ComboLocationmain.SelectedIndex = 0
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns the location code from the selected text, or an empty string for "ALL" or any text
    ''' without "=". The loop runs down without exiting, so the last match kept is the leftmost "=".
    ''' For example, "W01 = Main" has "=" at position 5 and yields Mid(text, 1, 3) = "W01", which
    ''' drops the space before "=". The scan starts at Length - 1, so an "=" in the last character
    ''' is not seen.
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim mRes As String
        Dim i As Integer = 0
        mRes = ""
        For i = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, i, 1) = "=" Then
                mRes = Mid(ComboLocationmain.Text, 1, i - 2)
            End If
        Next
        Return mRes
    End Function

    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab. Up sends Shift+Tab ("+" is the Shift
    ''' prefix for SendKeys) to move back. F4 to F9 mirror the toolbar actions.
    ''' </summary>
    Private Sub Frm_reprecvdetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                f.Location = New Point(myScreenX, myScreenY)
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_reprecvdetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled here, so its character is not also delivered after KeyDown has
        ' already turned it into a Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' "P" prints the report, the same as F5.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' "D" opens the report designer, the same as F6.
        PrintData("D")
    End Sub

End Class
