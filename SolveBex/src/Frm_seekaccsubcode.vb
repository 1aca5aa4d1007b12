' Account code picker: reads table Acccode of the accounting
' database (myAccStrConn, set by Frm_main.ConnectAccountDB; callers open it only when
' myLinkaccount <> "0" and myAccStrConn <> "N"). Before: myFormParameterStrB = account category
' (1 asset, 2 liability, 4 income, 5 expense), matched against Acccode.Accgroup as the posting code
' reads it. Double-click returns myFormParameterStrA = Acccode, B = Accdes.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO
''' <summary>
''' Lets the user search the accounting database's Acccode table by description or by code, then
''' hands the chosen row back through the shared myFormParameterStrA and myFormParameterStrB. Load
''' first copies the category filter from myFormParameterStrB into mAccgroup and then clears both
''' parameters. It applies the language file and runs SeekData at once when mySeekauto is "Y".
''' SeekData builds a parameterised LIKE query on the shared myAccConn and binds the result to
''' GridControl; BtnSeek, F7 and the automatic search all go through it. Double-clicking a row is
''' the only path that leaves values in the parameters before the form closes.
''' </summary>
Public Class Frm_seekaccsubcode
    ''' <summary>
    ''' Prefix put before an exception message in SeekData's error box; SetLanguage replaces it when
    ''' the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Category filter captured once at Load; when it is empty, SeekData adds no Accgroup condition
    ''' and every category is searched.
    ''' </summary>
    Dim mAccgroup As String = ""
    Private Sub Frm_seekaccsubcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before myFormParameterStrB is cleared below; appending "" and trimming
        ' turns Nothing into an empty string, so a caller that set nothing gets no filter.
        mAccgroup = Trim(myFormParameterStrB & "")
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Both parameters are emptied here so that closing the form any way other than a
        ' double-click on a row leaves them empty.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If

    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns line by line and splits each line on commas; the first
    ''' field selects the helper that applies the line, and unknown types are ignored. Reading stops
    ''' at end of file or at the first blank line, because Trim of Nothing gives an empty string.
    ''' When there is no file, the designer's texts stay as they are.
    ''' </summary>
    Public Sub SetLanguage()
        Dim myFile As String
        Dim strx As String
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFile) Then
        Else
            Using sr As StreamReader = File.OpenText(myFile)
                strx = sr.ReadLine
                Do While (Not strx Is Nothing)
                    Dim s() As String = Split(strx, ",")
                    Dim control_type As String = Trim(s(0))
                    If (control_type = "LAB") Or (control_type = "BTN") Or (control_type = "CHB") Or control_type = "TOT" Or control_type = "GRB" Or control_type = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, s)
                    End If
                    If (control_type = "RBT") Then
                        ShowLangRadio(Me, TabControl, s)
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
                        If s(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(s(1), s)
                        End If
                    End If
                    strx = sr.ReadLine
                    If Trim(strx).Length = 0 Then
                        Exit Do
                    End If
                Loop
                sr.Close()
            End Using
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets to a search by description (RadioButton1) with empty text; the grid keeps its last
    ''' result.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' Each search replaces myAccConn with a new connection object of the configured provider: 0
    ''' OleDb, 1 SQL Server, 2 MySQL.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDbConnection
            Case 1
                myAccConn = New SqlConnection
            Case 2
                myAccConn = New MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mySql As String
        Dim mySeekParam, myGroupParam As String
        ' OleDb uses positional ? markers and the other providers use named ones; the same strings
        ' are passed to AddWithValue below.
        If myDatabasetype = 0 Then
            mySeekParam = "?" : myGroupParam = "?"
        Else
            mySeekParam = "@Seek" : myGroupParam = "@Accgroup"
        End If
        mySql = "Select * From Acccode Where "
        ' Example: with category "4" and a search by description, SQL Server gets "Select * From
        ' Acccode Where Accgroup=@Accgroup And Accdes Like @Seek Order By Acccode", and OleDb gets
        ' the same query with ? markers.
        If mAccgroup.Length > 0 Then mySql = mySql & "Accgroup=" & myGroupParam & " And "
        If RadioButton1.Checked = True Then
            mySql = mySql & "Accdes Like " & mySeekParam & " Order By Acccode"
        Else
            mySql = mySql & "Acccode Like " & mySeekParam & " Order By Acccode"
        End If
        Try
            With myAccConn
                ' Setting ConnectionString on an open connection throws, so an open state is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myAccConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myAccConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myAccConn)
            End Select
            ' The group value is added before the search value because OleDb binds ? markers by
            ' position and the SQL names Accgroup first. Swapping the two lines would compare
            ' Accgroup with the search pattern.
            If mAccgroup.Length > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue(myGroupParam, mAccgroup)
            ' The text is wrapped in %, so it matches anywhere: "cash" becomes "%cash%". An empty
            ' box gives "%%", which lists every row of the category whose searched column is not
            ' null.
            myAdapter.SelectCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
            myDataset = New DataSet
            ' The DataSet table name must match the name used when reading it back for the grid's
            ' DataSource.
            myAdapter.Fill(myDataset, "Acccode")
            GridControl.DataSource = myDataset.Tables("Acccode")
            myAccConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myAccConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab keystrokes. F4 clears,
    ''' F7 searches and F9 closes. Ctrl+L opens Frm_language for this form unless myVersion is "SS";
    ''' it passes the form name in myFormParameterStrA and empties the parameter afterwards.
    ''' </summary>
    Private Sub Frm_seekaccsubcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                ' ORG places the dialog at the shared screen position and FHD centres it; any
                ' other value keeps the dialog's own start position.
                If myFormSize = "ORG" Then
                    F.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    F.StartPosition = FormStartPosition.CenterScreen
                End If
                F.ShowDialog()
                F.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyDown already turns Enter into a Tab; marking the Enter character handled stops it from
    ''' being processed further.
    ''' </summary>
    Private Sub Frm_seekaccsubcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads Acccode and Accdes from the focused row. With an empty grid the form still closes, and
    ''' the parameters stay empty from Load.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Acccode")
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Accdes")
        End If
        Me.Close()
    End Sub
End Class
