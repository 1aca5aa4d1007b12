' Implements this form's permission check, keyboard shortcuts, form reset and empty-grid setup,
' along with the toolbar and grid focus handlers. The database methods share the class-level
' myConn, myCmd, mySqldr and myAdapter, and build them for the provider selected by
' myDatabasetype: 0 for OleDb, 1 for SQL Server and 2 for MySQL. ClearText resets the input fields
' and calls SetTemp to rebind the grid. It lowers mChkLoop while it works, and SetTemp lowers and
' restores that flag too.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Imports System.Windows.Forms
Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the Permission row for myUserCode and this form's Name and keeps each right as an
    ''' upper-cased string. Only the value "N" removes a right, and if no row is found every field
    ''' and control keeps its current state.
    ''' </summary>
    Private Sub CleckPermission()
        ' There is no Case Else, so any other myDatabasetype value leaves the previously created
        ' connection and command in use.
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

        Dim mSql As String = ""
        Dim mFormNameChk As String = Me.Name
        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' an open one is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                mSql = "Select * From Permission Where Usercode=@Usercode "
                mSql &= "And Formname=@Formname"
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' OleDb binds parameters by position rather than by name, so these two must stay
                ' in the same order as their placeholders in mSql.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormNameChk)
                mySqldr = .ExecuteReader
            End With
            ' When no row matches, Read returns False and HasRows is False, so the block below is
            ' skipped.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both rights are denied. For example, Canadd "Y" with
                ' Canedit "N" leaves Save enabled.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke queues Close on the message loop, so the form closes after the
                    ' current call has returned rather than partway through it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with a simulated Tab, and Up moves it back with Shift+Tab.
    ''' F2, F4, F9 and F12 save, clear, close and toggle the mode shown in the title. Ctrl+L opens
    ''' the language form unless myVersion is "SS", passing this form's name through
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub Frm_checkstocktotal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mFrm_language As New Frm_language
                If myFormSize = "ORG" Then
                    mFrm_language.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mFrm_language.StartPosition = FormStartPosition.CenterScreen
                End If

                mFrm_language.ShowDialog()
                mFrm_language.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_checkstocktotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPress still fires for Enter after KeyDown has turned it into a Tab. Marking it
        ' handled keeps the carriage return from reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        mChkLoop = False
        Me.Text = SetMode(mFormtext, "Add")
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        SetLocationcode()
        SetStgroupcode()
        SetTemp()
        ComboAdjusttype.SelectedIndex = 0
        mChkLoop = True
    End Sub
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mSql As String = ""
        ' Minquan is aliased three times to supply the Totalcard, Totalall and Totaldiff columns.
        ' The filter on a placeholder code normally returns those columns with zero rows, which
        ' gives the grid an empty layout.
        mSql = "Select Stcode,Stdes,Stcount,Locationmain,Minquan As Totalcard,Minquan As Totalall,Minquan As Totaldiff "
        mSql &= " From Stcodemain Where Stcode='XXXXBLANKXXXX' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select

            Dim myDataset As New DataSet
            myAdapter.Fill(myDataset, "Stcodemain")
            GridControl.DataSource = myDataset.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Turning off KeyPreview while the grid has focus lets Enter, the arrow keys and the function
    ''' keys reach the grid instead of the form's Tab translation in KeyDown. LostFocus turns it
    ''' back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    Private Sub BtnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoad.Click
        ShowData()
    End Sub


End Class
