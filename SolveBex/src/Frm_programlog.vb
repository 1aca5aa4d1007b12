' Program log (Frm_main ToolsBtnProgramlog): lists the Programlog rows
' that SaveLog* write (login "A", add "A", edit "E", delete/cancel "D", print "P", design "S"), for a
' range of days and, when a user code is typed, for that user only. Frm_login clears rows older than
' myLogclear days. F7 seek, F4 clear, F9 exit, Ctrl+L language.
Imports System.IO
Public Class Frm_programlog
    ''' <summary>
    ''' Prefix shown before every error message. SetLanguage replaces it only when the language file
    ''' has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    ''' <summary>
    ''' The language file is applied before ClearText runs. Because ClearText sets both dates to
    ''' today, the automatic seek (when mySeekauto is "Y") lists only today's log rows.
    ''' </summary>
    Private Sub Frm_programlog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Private Sub SetLanguage()
        Dim myFile As String
        Dim strx As String
        ' Each form reads its own file, named after the form with an .ns extension. If the file is
        ' missing, the designer captions and the default error prefix stay in place.
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFile) Then Exit Sub
        Using sr As StreamReader = File.OpenText(myFile)
            strx = sr.ReadLine
            Do While (Not strx Is Nothing)
                ' Each line is comma-split, and field 0 picks the handler. Lines whose type
                ' matches none of the checks below are skipped.
                Dim s() As String = Split(strx, ",")
                Dim control_type As String = Trim(s(0))
                If (control_type = "LAB") Or (control_type = "BTN") Or control_type = "TOT" Or control_type = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, s)
                End If
                If (control_type = "FRM") Then
                    ShowLangForm(Me, s)
                End If
                If (control_type = "TST") Or (control_type = "TSP") Then
                    ShowLangToolStrip(Me, s)
                End If
                If control_type = "GRD" Then
                    ShowLangGrid(Me, GridView, s)
                End If
                If control_type = "MSG" Then
                    If s(1) = "ERR" Then mErrorMsg = ShowLangMSG(s(1), s)
                End If
                strx = sr.ReadLine
                ' A blank line stops reading early. End of file stops it the same way, because
                ' Trim of Nothing gives an empty string.
                If Trim(strx).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub ClearText()
        TxtUsercode.Text = ""
        TxtUsername.Text = ""
        ' With both dates set to today, the default range covers a single day.
        TxtBeginday.DateTime = Now.Date
        TxtEndday.DateTime = Now.Date
        GridControl.DataSource = Nothing
        TxtUsercode.Focus()
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position and ignores their names, so Access gets "?". The other
    ''' providers get a named placeholder. For example, on Access with a user code, the text reads
    ''' "Between ? And ? And Usercode=?".
    ''' </summary>
    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSql As String
        ' Between includes both end days, so a range from one day to the same day returns that
        ' day's rows.
        mSql = "Select * From Programlog Where Days Between " & SqlParam("Beginday") & " And " & SqlParam("Endday")
        If Trim(TxtUsercode.Text).Length > 0 Then mSql = mSql & " And Usercode=" & SqlParam("Usercode")
        mSql = mSql & " Order By Days, Times"
        Try
            ' The wait cursor is reset in Finally, so an error still restores the normal cursor.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myAdapter.SelectCommand
                .CommandText = mSql
                .Connection = myConn
                ' Parameters are added in the same order as the placeholders in the text (begin,
                ' end, user), which is what keeps OleDb's positional binding correct. The "@"
                ' names match what SqlParam builds for the other providers.
                .Parameters.AddWithValue("@Beginday", TxtBeginday.DateTime.Date)
                .Parameters.AddWithValue("@Endday", TxtEndday.DateTime.Date)
                ' This uses the same test that added the Usercode condition, so the placeholder
                ' count and the parameter count always agree.
                If Trim(TxtUsercode.Text).Length > 0 Then .Parameters.AddWithValue("@Usercode", Trim(TxtUsercode.Text))
            End With
            Dim rsData As New DataSet
            myAdapter.Fill(rsData, "Programlog")
            GridControl.DataSource = rsData.Tables("Programlog")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekdata.Click
        SeekData()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' The lookup hands back its choice through the shared myFormParameterStrA and
        ' myFormParameterStrB. A blank A leaves both text boxes as they were.
        Dim frm As New Frm_seekusercode
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtUsercode.Text = myFormParameterStrA
            TxtUsername.Text = myFormParameterStrB
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_programlog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so it moves to the next control. The KeyPress handler then
        ' swallows the Enter character itself.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                If myFormSize = "ORG" Then F.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then F.StartPosition = FormStartPosition.CenterScreen
                F.ShowDialog()
                F.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_programlog_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled stops the character from reaching the focused control after
        ' KeyDown has already sent Tab.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

End Class
