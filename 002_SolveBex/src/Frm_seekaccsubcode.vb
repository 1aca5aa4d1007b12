Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

' Picks an account code from the accounting database (myAccStrConn); written after Frm_seekapcode.
Public Class Frm_seekaccsubcode
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAccgroup As String = ""
    Private Sub Frm_seekaccsubcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ClearText()

        ' The hand-back values are cleared so that closing without a double-click returns empty
        ' strings to the caller.
        myFormParameterStrA = ""
        mAccgroup = Trim(myFormParameterStrB)
        myFormParameterStrB = ""
        ' When mySeekauto is "Y", the grid is filled on open with an empty search box.
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    ''' <summary>
    ''' If no language file exists, the designer texts stay as they are.
    ''' </summary>
    Public Sub SetLanguage()
        Dim mLangFileName As String
        mLangFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If File.Exists(mLangFileName) = False Then
            Exit Sub
        Else
            Using ffile As System.IO.StreamReader = IO.File.OpenText(mLangFileName)
                Dim sline, mTag As String
                Dim arrStr() As String

                sline = ffile.ReadLine

                While Not sline Is Nothing
                    arrStr = Split(sline, ",")
                    mTag = Trim(arrStr(0))
                    If mTag = "LAB" Or mTag = "BTN" Or mTag = "CHB" Or mTag = "TOT" Or mTag = "GRB" Or mTag = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, arrStr)

                    End If
                    If mTag = "RBT" Then ShowLangRadio(Me, TabControl, arrStr)
                    If mTag = "CMB" Then ShowLangCombo(Me, TabControl, arrStr)
                    If mTag = "FRM" Then ShowLangForm(Me, arrStr)

                    If mTag = "TST" Or mTag = "TSP" Then ShowLangToolStrip(Me, arrStr)

                    If mTag = "GRD" Then ShowLangGrid(Me, GridView, arrStr)

                    If mTag = "MSG" Then
                        ' Only the MSG,ERR line replaces the error prefix shown by SeekData.
                        If arrStr(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(arrStr(1), arrStr)
                        End If
                    End If

                    sline = ffile.ReadLine
                    ' A blank line ends reading, and anything after it is ignored. Trim turns the
                    ' Nothing returned at end of file into "", so the loop stops there too.
                    If Trim(sline).Length = 0 Then Exit While
                End While
                ffile.Close()
            End Using
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        Select Case myDatabasetype

            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select


        Dim sql As String = ""
        Dim mSeekParam As String = "@Seek"
        ' OleDb binds by position with "?", while the SqlClient and MySQL commands bind the named
        ' @Seek parameter.
        If myDatabasetype = 0 Then mSeekParam = "?"
        ' The caller's account category (myFormParameterStrB before the form opened) narrows the list.
        Dim mGroupWhere As String = ""
        If mAccgroup.Length > 0 Then mGroupWhere = " And Accgroup = '" & Replace(mAccgroup, "'", "''") & "'"
        If RadioButton1.Checked = True Then
            sql = "Select Acccode,Accdes,Accgroup From Acccode Where Accdes Like " & mSeekParam & mGroupWhere & " Order By Acccode"
        End If
        If RadioButton2.Checked = True Then
            sql = "Select Acccode,Accdes,Accgroup From Acccode Where Acccode Like " & mSeekParam & mGroupWhere & " Order By Acccode"
        End If

        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            Select Case myDatabasetype

                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim mCmdOle As New OleDb.OleDbCommand(sql, myAccConn)
                    ' The text is wrapped for a contains match, so "AB" is sent as "%AB%", and an
                    ' empty box sends "%%", which matches every non-null name or code.
                    mCmdOle.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdOle
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim mCmdSql As New SqlClient.SqlCommand(sql, myAccConn)
                    mCmdSql.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdSql
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mCmdMy As New MySql.Data.MySqlClient.MySqlCommand(sql, myAccConn)
                    mCmdMy.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdMy

            End Select

            Dim objDataset1 As New DataSet
            myAdapter.Fill(objDataset1, "Apcard")

            GridControl.DataSource = objDataset1.Tables("Apcard")

            myAccConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myAccConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' KeyPreview is on, so these keys act from any control. Enter and Down move focus forward, and
    ''' Up moves it back.
    ''' </summary>
    Private Sub Frm_seekaccsubcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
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

            ' The language editor learns which form to edit through myFormParameterStrA.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                If myFormSize = "ORG" Then
                    Frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    Frm.StartPosition = FormStartPosition.CenterScreen
                End If
                Frm.ShowDialog()

            End If
        End If


    End Sub

    ''' <summary>
    ''' This drops the Enter character after KeyDown has already turned it into a Tab.
    ''' </summary>
    Private Sub Frm_seekaccsubcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The caller receives the account code. An empty grid still closes the form, leaving it
    ''' empty.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Acccode")
        End If
        Me.Close()
    End Sub

End Class
