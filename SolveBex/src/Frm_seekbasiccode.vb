Imports System.Data.OleDb
''' <summary>
''' Search dialog for a basic code table: each code's seek form (Frm_seekargroupcode,
''' Frm_seekbrandcode, ...) names its table, the table's description column and the captions. The
''' search looks at the code and the description. A double-click on a row returns its code in
''' myFormParameterStrA and closes; closing without a pick leaves myFormParameterStrA empty.
''' </summary>
Public MustInherit Class Frm_seekbasiccode
    ''' <summary>
    ''' Default prefix for the warning that SeekData shows when a query fails. SetLanguage replaces
    ''' it when the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ' The table, named as its code column, and its description column.
    Private mTable As String
    ''' <summary>
    ''' Description column, used only in SeekData's filter and never returned to the caller.
    ''' </summary>
    Private mDesfield As String

    ''' <summary>
    ''' Each derived dialog passes its title, its table name (which is also the name of the code
    ''' column), the code caption and the description column. The description caption falls back to
    ''' the default when left out; Frm_seekpersoncode, for instance, passes its own.
    ''' </summary>
    Protected Sub New(ByVal mText As String, ByVal mTablename As String, ByVal mCodecaption As String, ByVal mDes As String, Optional ByVal mDescaption As String = "รายละเอียด")
        InitializeComponent()
        ' Takes the runtime type name, so each derived dialog has its own Name. For
        ' Frm_seekbrandcode, SetLanguage then reads Language\Frm_seekbrandcode.ns, and Ctrl+L
        ' hands that same name to Frm_language.
        Name = Me.GetType().Name
        Text = mText
        mTable = mTablename
        mDesfield = mDes
        ' The code column is bound to the table name because the code column has the same name as
        ' its table. GridView_DoubleClick reads the picked value by that same name.
        Code.Name = mTable : Code.FieldName = mTable : Code.Caption = mCodecaption
        Des.Name = mDes : Des.FieldName = mDes : Des.Caption = mDescaption
    End Sub

    ''' <summary>
    ''' Runs on each opening: the language file is prepared and applied and the search box is
    ''' emptied and focused. The grid is filled at once only when mySeekauto is "Y"; otherwise it
    ''' stays empty until a search is asked for.
    ''' </summary>
    Private Sub Frm_seekbasiccode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Both return slots start empty, so an empty string tells the caller that nothing was
        ' chosen.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder line by line, splitting each
    ''' line on commas. The first field picks which helper applies the line to the form, toolstrip
    ''' or grid, and an unknown tag is skipped. With no file, the built-in Thai texts stay.
    ''' </summary>
    Public Sub SetLanguage()
        Dim mText As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If IO.File.Exists(mText) = False Then
            Exit Sub
        End If
        Using objReader As IO.StreamReader = IO.File.OpenText(mText)
            Dim mLineText As String = objReader.ReadLine
            Do Until mLineText Is Nothing
                Dim aryList() As String = Split(mLineText, ",")
                Select Case Trim(aryList(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        ShowLangText(Me, TabControl, ToolTip, aryList)
                    Case "FRM"
                        ShowLangForm(Me, aryList)
                    Case "TST", "TSP"
                        ShowLangToolStrip(Me, aryList)
                    Case "GRD"
                        ShowLangGrid(Me, GridView, aryList)
                    Case "MSG"
                        If aryList(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(aryList(1), aryList)
                        End If
                End Select
                mLineText = objReader.ReadLine
                ' Trim of Nothing gives an empty string, so the loop ends at end of file as well
                ' as at the first blank line. Lines after a blank line are never read.
                If Trim(mLineText).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    ''' <summary>
    ''' Builds a new connection and adapter on every search, for one of three providers chosen by
    ''' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), then binds the result to the grid. On any
    ''' error it warns with mErrorMsg, and the grid keeps the rows it had.
    ''' </summary>
    Private Sub SeekData()
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSqlCommand As String = ""
        Dim mDs As DataSet
        Try
            With myConn
                ' ConnectionString may only be set on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Empty text gives "%%", which lists every row.
            mSqlCommand = "Select * From " & mTable & " Where " & mTable & " Like " & SqlParam("Seek1") & " or " & mDesfield & " Like " & SqlParam("Seek2")
            ' The code and the description are matched with the same pattern, so a row is listed
            ' when either one contains the text. Rows come back sorted by code.
            mSqlCommand &= " Order by " & mTable & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlCommand, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlCommand, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlCommand, myConn)
            End Select
            ' Seek1 must be added before Seek2, because under OleDb the two "?" marks are filled
            ' by position, not by name. Typing "B1" gives "%B1%", which matches any code or
            ' description containing B1.
            AddSqlParam(myAdapter.SelectCommand, "Seek1", "%" & TxtSeek.Text & "%")
            AddSqlParam(myAdapter.SelectCommand, "Seek2", "%" & TxtSeek.Text & "%")
            mDs = New DataSet
            myAdapter.Fill(mDs, mTable)
            ' Fill creates a DataTable named after mTable in the new DataSet, so each search
            ' replaces the whole list.
            GridControl.DataSource = mDs.Tables(mTable)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' Only the focused row is returned. With an empty grid the form still closes and the
        ' slot keeps the empty value set at load.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue(mTable)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab. F4
    ''' clears the box, F7 searches and F9 closes without setting a result.
    ''' </summary>
    Private Sub Frm_seekbasiccode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim MyFrm As Frm_language
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            Call SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            ' Frm_language is opened modally and given this form's name through
            ' myFormParameterStrA. The slot is emptied again afterwards, so a later close without
            ' a pick still returns an empty string. With myVersion "SS", Ctrl+L does nothing.
            myFormParameterStrA = Me.Name
            MyFrm = New Frm_language()
            If myFormSize = "ORG" Then MyFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then MyFrm.StartPosition = FormStartPosition.CenterScreen
            MyFrm.ShowDialog()
            MyFrm.Dispose()
            myFormParameterStrA = ""
            Exit Sub
        End If
    End Sub

    Private Sub Frm_seekbasiccode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character that KeyDown has already turned into a Tab, so it goes no
        ' further.
        If e.KeyChar = ControlChars.Cr Then e.Handled = True
    End Sub

    '/// Query parameters
    Private Function SqlParam(ByVal mName As String) As String
        ' OleDb takes positional "?" placeholders; SqlClient and MySQL take named ones.
        If myDatabasetype = 0 Then Return "?"
        ' These names match the "@" names that AddSqlParam gives. OleDb ignores the names and
        ' fills the placeholders by order.
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Builds the parameter through CreateParameter on a late-bound command, so one routine serves
    ''' all three providers. The name always carries "@".
    ''' </summary>
    Private Sub AddSqlParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As String)
        Dim mParam As Object = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub
End Class
