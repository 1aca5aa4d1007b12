' Customer picker: a copy of Frm_seekarcard over table Arcode. Double-click returns
' myFormParameterStrA = Arcode (callers: ShowArcode(A) or a range box), B = Arname.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO
''' <summary>
''' Searches a code table by name or by code and returns the chosen row's code and name through
''' myFormParameterStrA and myFormParameterStrB. The table and its columns come from mTable and
''' mNameColumn, which subclasses overwrite in their constructors, so one form serves Arcode and
''' other tables. Load applies the language file, resets the search box, clears both parameters, and
''' runs SeekData at once when mySeekauto is "Y". SeekData queries the main database through the
''' shared myConn and binds the result to GridControl. Double-clicking a row fills the parameters
''' and closes the form.
''' </summary>
Public Class Frm_seekarcode
    ''' <summary>
    ''' Text put before exception messages in the search error box; a MSG line with ERR in the
    ''' language file overrides it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ' The table searched, named as its code column, and its name column; the pickers that inherit
    ' this form (Frm_seekapcode, Frm_seekusercode) set them to their own table's.
    Protected mTable As String = "Arcode"
    ''' <summary>
    ''' mTable also serves as the code column, the sort column and the DataSet table name. Any table
    ''' set here therefore needs a column with its own name, as Apcode has in Frm_seekapcode.
    ''' </summary>
    Protected mNameColumn As String = "Arname"
    ''' <summary>
    ''' Load runs after the subclass constructor has set mTable and mNameColumn, so the first search
    ''' already uses the subclass's table.
    ''' </summary>
    Private Sub Frm_seekarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If

    End Sub
    ''' <summary>
    ''' Applies Language\&lt;form name&gt;.ns one comma-split line at a time, dispatching on the
    ''' first field; CMB lines go to ShowLangCombo. The loop ends at end of file or at the first
    ''' blank line. When the file is missing, nothing is changed and ComboShow keeps its designer
    ''' items.
    ''' </summary>
    Public Sub SetLanguage()
        Dim myFile As String
        Dim strx As String
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(myFile) Then
        Else
            ' ComboShow is emptied only when a language file exists, before any CMB lines are
            ' read.
            ComboShow.Items.Clear()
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
                    If (control_type = "CMB") Then
                        ShowLangCombo(Me, TabControl, s)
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
    ''' SelectedIndex 1 selects ComboShow's second item, so the combo must hold at least two items
    ''' when Load calls this; setting an index outside the list throws.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        ComboShow.SelectedIndex = 1
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' Opens a fresh connection of the configured provider on the shared myConn with myStrConn. It
    ''' runs a one-parameter LIKE query on mTable and binds the filled table to the grid.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mySql As String
        mySql = ""
        Dim mySeekParam As String
        ' OleDb takes a positional ? marker and the other providers take the named @Seek; the same
        ' string is then used as the parameter name.
        If myDatabasetype = 0 Then
            mySeekParam = "?"
        Else
            mySeekParam = "@Seek"
        End If
        If RadioButton1.Checked = True Then
            ' Example for Frm_seekapcode searching by name: "Select * From Apcode Where Apname
            ' Like @Seek Order By Apcode".
            mySql = "Select * From " & mTable & " Where " & mNameColumn & " Like " & mySeekParam & " Order By " & mTable
        End If
        If RadioButton2.Checked = True Then
            ' A search by code compares the column that shares the table's name, for example
            ' Arcode Like @Seek on table Arcode.
            mySql = "Select * From " & mTable & " Where " & mTable & " Like " & mySeekParam & " Order By " & mTable
        End If
        Try
            With myConn
                ' ConnectionString cannot be set while the connection is open, so an open state is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Each provider gets its own command type, and the parameter is attached before the
            ' command becomes the adapter's SelectCommand. There is only one marker, so binding
            ' order does not matter here.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    Dim myOleCommand As New OleDbCommand(mySql, myConn)
                    ' The search text is wrapped in %: "A01" becomes "%A01%" and also matches
                    ' "XA010". An empty box matches every row whose searched column is not null.
                    myOleCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = myOleCommand
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mySqlCommand As New SqlCommand(mySql, myConn)
                    mySqlCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mySqlCommand
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim myMySqlCommand As New MySqlCommand(mySql, myConn)
                    myMySqlCommand.Parameters.AddWithValue(mySeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = myMySqlCommand
            End Select
            myDataset = New DataSet
            ' The DataSet table is named after mTable, and the grid reads it back by that same
            ' name.
            myAdapter.Fill(myDataset, mTable)
            GridControl.DataSource = myDataset.Tables(mTable)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down send Tab, Up sends Shift+Tab, F4 clears, F7 searches and F9 closes. Ctrl+L
    ''' opens Frm_language with this form's name in myFormParameterStrA and clears the parameter
    ''' when the dialog returns, except when myVersion is "SS".
    ''' </summary>
    Private Sub Frm_seekarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                ' ORG uses the shared screen coordinates and FHD centres the dialog; other values
                ' leave its default position.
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
    ''' Enter is already turned into Tab by KeyDown; handling the character here stops it from being
    ''' processed further.
    ''' </summary>
    Private Sub Frm_seekarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cells are read by field name, using the values of mTable and mNameColumn, which match the
    ''' FieldName values that Frm_seekapcode gives its grid columns. On an empty grid the form
    ''' closes with both parameters still empty from Load.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue(mTable)
            myFormParameterStrB = GridView.GetFocusedRowCellValue(mNameColumn)
        End If
        Me.Close()
    End Sub
End Class
