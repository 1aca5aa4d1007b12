' Holds the invoice-calculation form's language loading, permission check, keyboard shortcuts,
' reset and save entry point. The database routines share the fields myConn and myCmd. Each
' routine rebuilds them for the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2
' MySQL), opens them with myStrConn and closes them before returning. CleckPermission fills the
' mCan* flags, and SaveData and the save button depend on them. ClearText resets the form through
' SetTemp. SaveData acts only once myFormParameterStrA has been set and the grid has rows.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

#Region "Varible for preserve the language"

#End Region

#Region "SET LANGUAGE"
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder, one comma-separated entry per
    ''' line, and passes each line to a helper chosen by its first field; when the file is missing,
    ''' the designer texts stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        Dim fileReader As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim myline As String
        Dim mytmp() As String
        Dim mykey As String
        If System.IO.File.Exists(fileReader) = False Then
        Else
            Using objReader As System.IO.StreamReader = System.IO.File.OpenText(fileReader)
                myline = objReader.ReadLine()
                Do While myline IsNot Nothing
                    mytmp = Split(myline, ",")
                    mykey = Trim(mytmp(0))
                    If mykey = "LAB" Or mykey = "BTN" Or mykey = "CHB" Or mykey = "TOT" Or mykey = "GRB" Or mykey = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, mytmp)
                    End If
                    If mykey = "RBT" Then
                        ShowLangRadio(Me, TabControl, mytmp)
                    End If
                    If mykey = "CMB" Then
                        ShowLangCombo(Me, TabControl, mytmp)
                    End If
                    If mykey = "FRM" Then
                        ShowLangForm(Me, mytmp)
                    End If
                    If mykey = "TST" Or mykey = "TSP" Then
                        ShowLangToolStrip(Me, mytmp)
                    End If
                    If mykey = "GRD" Then
                        ShowLangGrid(Me, GridView, mytmp)
                    End If
                    ' GRD entries go to the main grid and GRDD entries go to the detail grid.
                    If mykey = "GRDD" Then
                        ShowLangGrid(Me, GridViewDetail, mytmp)
                    End If
                    ' The second field picks which message variable gets the text; for example, a
                    ' line "MSG,ERR,..." sets mErrorMsg, which later prefixes the error boxes.
                    If mykey = "MSG" Then
                        If mytmp(1) = "ADD" Then mAddMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "EDT" Then mEditMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "WAN" Then mWarningMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "DUP" Then mDupMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mytmp(1), mytmp)
                        If mytmp(1) = "ERR" Then mErrorMsg = ShowLangMSG(mytmp(1), mytmp)
                    End If
                    myline = objReader.ReadLine()
                    ' Reading stops at the first blank line, so entries after it are never
                    ' applied; at end of file ReadLine gives Nothing, which Trim turns into an
                    ' empty string, and the loop ends here as well.
                    If Trim(myline).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            End Using
        End If
    End Sub
#End Region

#Region "CLECK PERMISSION AND CONNECT DB"
    ''' <summary>
    ''' Builds a connection for the configured provider and reads this user's Permission row for
    ''' this form's name into the mCan* flags.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim strSQL As String = ""
        Dim mymenuname As String
        mymenuname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim myParamName As String = "@Usercode"
            ' OleDb binds parameters by position with "?" markers, so the placeholder and the
            ' parameter name are switched to match that provider.
            If myDatabasetype = 0 Then myParamName = "?"
            strSQL = "Select * From Permission Where Usercode=" & myParamName & " "
            strSQL = strSQL & "And Formname='" & mymenuname & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.AddWithValue(myParamName, myUserCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each flag is upper-cased, so a stored "n" is compared as "N" in the checks below
                ' and in SaveData; when no row matches, the flags keep their earlier values.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Saving is disabled only when both adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                ' Close is queued with BeginInvoke, so the form closes after the current event
                ' handling finishes rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "KEY EVENTS"

    ''' <summary>
    ''' Enter and Down arrow (key code 40) move focus forward by sending Tab, and Up arrow (38)
    ''' moves it back with Shift+Tab; any other key is checked against the function-key shortcuts.
    ''' </summary>
    Private Sub Frm_calcinvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf (e.KeyCode = 40) Then
            SendKeys.SendWait("{Tab}")
        ElseIf (e.KeyCode = 38) Then '^
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                SaveData()
            End If
            If e.KeyCode = Keys.F4 Then
                ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                ' "P" and "D" are the two modes PrintData accepts from F5 and F6.
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' Ctrl+L opens the language editor only when myVersion is "SN", passing this form's
            ' name through the shared myFormParameterStrA field.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion = "SN" Then
                    myFormParameterStrA = Me.Name
                    Dim myLanguage As New Frm_language
                    ' "ORG" places the editor at the stored screen coordinates, and "FHD" centres
                    ' it on screen.
                    If myFormSize = "ORG" Then
                        myLanguage.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        myLanguage.StartPosition = FormStartPosition.CenterScreen
                    End If
                    myLanguage.ShowDialog()
                    myLanguage.Dispose()
                End If
            End If
        End If
    End Sub
    Private Sub Frm_calcinvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' and goes no further.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
#End Region

#Region "FORM EVENTS"
    ''' <summary>
    ''' Returns the form to Add mode. It clears myFormParameterStrA, so SaveData does nothing until
    ''' that field is set again. It also shows the condition label in red, sets both dates to today
    ''' and empties the grids through SetTemp.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        myFormParameterStrA = ""
        LbCondition.Text = mCondition
        LbCondition.ForeColor = Color.Red
        TxtDocdateline.DateTime = DateTime.Now
        SetTemp()
        TxtDocday.DateTime = DateTime.Now
        ProgressBar.Value = 0
        TxtDocday.Focus()
    End Sub
    ''' <summary>
    ''' Queries View_arinvoice for a document number no real invoice is expected to carry, so the
    ''' result has the view's columns but no rows; both grids are then bound to that same DataTable
    ''' instance.
    ''' </summary>
    Sub SetTemp()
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
        Dim dts As DataSet
        Dim strSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From View_arinvoice "
            strSQL = strSQL & " Where Docno ='XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    ' The MySQL command constructor takes a MySqlConnection, so the shared
                    ' connection is cast to that type.
                    myAdapter.SelectCommand = New MySqlCommand(strSQL, CType(myConn, MySqlConnection))
            End Select
            dts = New DataSet
            myAdapter.Fill(dts, "View_arinvoice")
            GridControl.DataSource = dts.Tables("View_arinvoice")
            GridControlDetail.DataSource = dts.Tables("View_arinvoice")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Does nothing unless add or edit permission is granted, myFormParameterStrA is non-empty and
    ''' the main grid has at least one row; it then runs AddData and refreshes with ShowArinvoice,
    ''' in that order.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If myFormParameterStrA = "" Then Exit Sub
        If GridView.RowCount > 0 Then
            AddData()
            ShowArinvoice()
        End If
    End Sub
#End Region

End Class
