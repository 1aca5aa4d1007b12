''' <summary>
''' Search form that lists Holdtax records by name, document number or date range and hands the
''' chosen Docno back through myModule.myFormParameterStrA. Load applies the language file, resets
''' the form to date-range mode and can search at once; SeekData then rebuilds the query from the
''' checked radio button. SeekData reopens the shared myConn and myAdapter on each search. The three
''' radio handlers keep the visible inputs matched to the search mode, and a grid double-click
''' writes the result and closes the form.
''' </summary>
Public Class Frm_seekholdtax
    ''' <summary>
    ''' Prefix put before every exception message that SeekData shows; SetLanguage can replace it
    ''' with a translated text from an MSG,ERR line.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

#Region "เหตุการณ์ทางหน้าจอ"
    Private Sub Frm_seekholdtax_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call myModule.CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ClearText()
        ' Cleared so the caller reads an empty value unless a row is later double-clicked.
        myModule.myFormParameterStrA = ""
        ' With auto-seek on, the default date-range mode set by ClearText lists today's documents
        ' as soon as the form opens.
        If mySeekauto = "Y" Then SeekData()
    End Sub

    Public Sub SetLanguage()
        ' 1. อ่านการ Config Ini 
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' Without a language file the form keeps its designer texts and the default error prefix.
        If Not (IO.File.Exists(mFile)) Then Exit Sub

        ' 2. อ่านภาษาในไฟล์
        Dim mStreamReader As IO.StreamReader = IO.File.OpenText(mFile)
        Dim mLineString, mControlType As String
        Dim mLineData As String()

        Try
            ' 3. เริ่มต้นการนำภาษามาใส่
            mLineString = mStreamReader.ReadLine
            Do While Not (mLineString Is Nothing)
                ' Each line is comma-separated; field 0 is a control-type code that picks which
                ' myModule helper applies the rest of the fields.
                mLineData = Split(mLineString, ",")
                mControlType = Trim(mLineData(0))

                If mControlType = "LAB" Or mControlType = "BTN" Or mControlType = "CHB" Or
                    mControlType = "TOT" Or mControlType = "GRB" Or mControlType = "TAB" Then
                    Call myModule.ShowLangText(Me, TabControl, ToolTip, mLineData)
                End If
                If mControlType = "RBT" Then Call myModule.ShowLangRadio(Me, TabControl, mLineData)
                If mControlType = "CMB" Then Call myModule.ShowLangCombo(Me, TabControl, mLineData)
                If mControlType = "FRM" Then Call myModule.ShowLangForm(Me, mLineData)
                If mControlType = "TST" Or mControlType = "TSP" Then Call myModule.ShowLangToolStrip(Me, mLineData)
                If mControlType = "GRD" Then Call myModule.ShowLangGrid(Me, GridView, mLineData)
                If mControlType = "MSG" Then
                    ' Only the ERR message is kept; other MSG lines are read and ignored.
                    If mLineData(1) = "ERR" Then mErrorMsg = myModule.ShowLangMSG(mLineData(1), mLineData)
                End If

                ' 5. กำหนดตัวแปรใหม่เพื่ออ่านค่าบรรทัดต่อไป
                mLineString = mStreamReader.ReadLine
                ' Reading stops at the first blank line, so entries after it are never applied;
                ' Trim turns the Nothing returned at end of file into an empty string, which also
                ' ends the loop.
                If Trim(mLineString).Length = 0 Then Exit Do
            Loop

        Finally
            ' ปิดไฟล์
            If (mStreamReader IsNot Nothing) Then mStreamReader.Dispose()
        End Try

    End Sub

    Private Sub Frm_seekholdtax_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward like Tab, and Up moves it back with Shift+Tab.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is not offered when myVersion is "SS"; the form name goes to it
            ' through myFormParameterStrA, which is cleared again after the dialog closes.
            If myVersion <> "SS" Then
                myModule.myFormParameterStrA = Me.Name
                Dim mSubForm As New Frm_language
                If myFormSize = "ORG" Then mSubForm.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then mSubForm.StartPosition = FormStartPosition.CenterScreen
                mSubForm.ShowDialog()
                mSubForm.Dispose()
                myModule.myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekholdtax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, because KeyDown has already turned Enter into a
        ' Tab.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then e.Handled = True
    End Sub
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
#End Region

#Region "ค้นหาข้อมูล"
    Private Sub SeekData()
        Dim mString As String = ""
        Dim mSeekText As String = Nothing
        Dim mParam As String = "@Seek"
        ' Database type 0 uses OleDb, which takes positional "?" placeholders; the other providers
        ' bind the named @Seek parameter.
        If myDatabasetype = 0 Then mParam = "?"
        If RadioButton1.Checked = True Then
            mString = "Select * From Holdtax Where Apname Like " & mParam & " Order By Docno "
            ' The text is wrapped for a contains match, so typing AB searches for %AB%.
            mSeekText = "%" & TxtSeek.Text & "%"
        ElseIf RadioButton2.Checked = True Then
            mString = "Select * From Holdtax Where Docno Like " & mParam & " Order By Docno "
            mSeekText = "%" & TxtSeek.Text & "%"
        ElseIf RadioButton3.Checked = True Then
            ' The date-range query puts the dates into the SQL text through myModule.SeekDate and
            ' leaves mSeekText as Nothing, so no parameter is added below.
            mString = " Select * From Holdtax Where Days Between " & myModule.SeekDate(TxtBeginday.DateTime) & " "
            mString = mString & " And " & myModule.SeekDate(TxtEndday.DateTime) & " Order By Docno "
        End If

        Try
            With myConn
                ' The shared connection is closed first so it can take a fresh connection string
                ' before it is opened again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The provider type of command and adapter must match myConn: 0 is OleDb, 1 is SQL
            ' Server, 2 is MySQL.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    Dim mOleCommand As New System.Data.OleDb.OleDbCommand(mString, myConn)
                    If mSeekText IsNot Nothing Then mOleCommand.Parameters.AddWithValue("@Seek", mSeekText)
                    myAdapter.SelectCommand = mOleCommand
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    Dim mSqlCommand As New System.Data.SqlClient.SqlCommand(mString, myConn)
                    If mSeekText IsNot Nothing Then mSqlCommand.Parameters.AddWithValue("@Seek", mSeekText)
                    myAdapter.SelectCommand = mSqlCommand
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mMySqlCommand As New MySql.Data.MySqlClient.MySqlCommand(mString, myConn)
                    If mSeekText IsNot Nothing Then mMySqlCommand.Parameters.AddWithValue("@Seek", mSeekText)
                    myAdapter.SelectCommand = mMySqlCommand
            End Select
            Dim myDs As DataSet = New DataSet
            myAdapter.Fill(myDs, "HoldTax")
            ' The grid binds to the new table on each search, replacing the previous results.
            GridControl.DataSource = myDs.Tables("HoldTax")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "ล้างค่าหน้าจอ"
    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Checking the date-range button also fires its CheckedChanged handler; the lines below
        ' set the same layout directly.
        RadioButton3.Checked = True
        TxtSeek.Text = ""
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' Both ends set to today, so a search made without changes lists only today's documents.
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtSeek.Focus()
    End Sub
#End Region

#Region "ออกจากรายการ"
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region

#Region " เรียกรายการเลือก "
    Private Sub GridView_DoubleClick(sender As Object, e As EventArgs) Handles GridView.DoubleClick
        Try
            ' The focused row's Docno becomes the result that the calling form reads after this
            ' form closes.
            myModule.myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
            Me.Close()
        Catch
        End Try
    End Sub
#End Region

#Region "มีการเริ่มเผชิญเหตุ ตลอดเวลา"
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, so only the button that became
        ' checked sets the layout.
        If RadioButton3.Checked = True Then
            TxtSeek.Visible = False
            LbBeginday.Visible = True
            TxtBeginday.Visible = True
            LbEndday.Visible = True
            TxtEndday.Visible = True
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ' Name and document-number searches use the free-text box and hide the date range.
            TxtSeek.Visible = True
            LbBeginday.Visible = False
            TxtBeginday.Visible = False
            LbEndday.Visible = False
            TxtEndday.Visible = False
        End If
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            TxtSeek.Visible = True
            LbBeginday.Visible = False
            TxtBeginday.Visible = False
            LbEndday.Visible = False
            TxtEndday.Visible = False
        End If
    End Sub
#End Region
End Class
