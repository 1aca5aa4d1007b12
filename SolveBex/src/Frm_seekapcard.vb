' Searches accounts-payable card totals and hands the chosen supplier code back to the calling
' form through shared globals. On load, the form builds and applies its language file, resets the
' inputs and clears the two return parameters. It runs a search at once when mySeekauto is "Y".
' SeekData builds one grouped query from the radio buttons and the leading digit of ComboShow,
' then binds the result to the grid. A grid double-click stores the code and that digit in
' myFormParameterStrA and myFormParameterStrB and closes the form, so the caller reads them after
' the form is gone.
Imports System.IO
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Public Class Frm_seekapcard
    ''' <summary>
    ''' Default prefix for error messages; a language-file line tagged MSG with ERR in its second
    ''' field replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekapcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ClearText()

        ' Both return values are emptied here, so a caller sees empty strings if the form closes
        ' without a double-click on a row.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    ''' <summary>
    ''' Reads the form's .ns file line by line and passes each comma-split line to the matching Show
    ''' helper by its first field; does nothing when the file is absent.
    ''' </summary>
    Public Sub SetLanguage()
        Dim mLangFileName As String
        mLangFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If File.Exists(mLangFileName) = False Then
            Exit Sub
        Else
            ' ComboShow is emptied only when a language file exists; otherwise its designer items
            ' stay.
            ComboShow.Items.Clear()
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
                        If arrStr(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(arrStr(1), arrStr)
                        End If
                    End If

                    sline = ffile.ReadLine
                    ' A blank line ends reading, as does end of file, since Trim turns Nothing
                    ' into an empty string.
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
        ' Assumes ComboShow has at least one item; index 0 selects the first display mode.
        ComboShow.SelectedIndex = 0
        TxtSeek.Focus()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' The first character of ComboShow picks the mode: 1 is every Status 'X' supplier, 2 is Status
    ''' 'X' with a non-zero total, and 3 is Status 'C'. RadioButton1 matches on Apname and
    ''' RadioButton2 on Apcode. If neither radio button is checked or the digit is not 1 to 3, sql
    ''' stays empty and the failure shows in the message box.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype

            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select


        Dim sql As String = ""
        Dim mSeekParam As String = "@Seek"
        ' OleDb binds parameters by position with "?", while SqlClient and MySQL bind by the
        ' "@Seek" name.
        If myDatabasetype = 0 Then mSeekParam = "?"
        If RadioButton1.Checked = True Then
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'X'  And Apname Like " & mSeekParam & " "
                sql &= "Group By Apcode,Apname Order By Apcode,Apname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'X'  And Apname Like " & mSeekParam & " "
                ' This filter applies to each card row before the Sum. The Having clause then
                ' drops a supplier whose non-zero rows net to zero.
                sql &= "And Totalcredit <> 0 "
                sql &= "Group By Apcode,Apname Having Sum(Totalcredit) <> 0 Order By Apcode,Apname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'C'  And Apname Like " & mSeekParam & " "
                sql &= "Group By Apcode,Apname Order By Apcode,Apname"
            End If
        End If
        If RadioButton2.Checked = True Then
            If Mid(ComboShow.Text, 1, 1) = "1" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'X'  And Apcode Like " & mSeekParam & " "
                sql &= "Group By Apcode,Apname Order By Apcode,Apname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "2" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'X'  And Apcode Like " & mSeekParam & " "
                sql &= "And Totalcredit <> 0 "
                sql &= "Group By Apcode,Apname Having Sum(Totalcredit) <> 0 Order By Apcode,Apname"
            End If
            If Mid(ComboShow.Text, 1, 1) = "3" Then
                sql = "Select Apcode,Apname,Sum(Totalcredit) As Remainall From View_apcard Where Status = 'C'  And Apcode Like " & mSeekParam & " "
                sql &= "Group By Apcode,Apname Order By Apcode,Apname"
            End If
        End If

        Try
            With myConn
                ' Closing first lets the connection string be reassigned without error when the
                ' connection is already open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype

                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim mCmdOle As New OleDb.OleDbCommand(sql, myConn)
                    ' The text is wrapped in % so Like matches it anywhere. For example, "AB"
                    ' becomes "%AB%" and matches "XABY".
                    mCmdOle.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdOle
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim mCmdSql As New SqlClient.SqlCommand(sql, myConn)
                    mCmdSql.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdSql
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mCmdMy As New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)
                    mCmdMy.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mCmdMy

            End Select

            Dim objDataset1 As New DataSet
            myAdapter.Fill(objDataset1, "Apcard")

            ' The grid shows one row per Apcode and Apname pair, with the summed Totalcredit as
            ' Remainall.
            GridControl.DataSource = objDataset1.Tables("Apcard")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on failure too, so the next search reopens it from a known
            ' state.
            myConn.Close()
        End Try

    End Sub
    Private Sub Frm_seekapcard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab. F4
        ' clears, F7 searches and F9 closes.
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

            ' Ctrl+L opens the language editor for this form, passing the form name in
            ' myFormParameterStrA and emptying it again after the dialog closes.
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
                Frm.Dispose()
                myFormParameterStrA = ""

            End If
        End If


    End Sub

    Private Sub Frm_seekapcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Discards the Enter character after KeyDown has already moved focus, so it does not reach
        ' the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' Only a non-empty grid sets the return values; the form closes either way.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Apcode")
            ' The mode digit is returned with the code so the caller knows which status set the
            ' code came from.
            myFormParameterStrB = Mid(ComboShow.Text, 1, 1)
        End If
        Me.Close()
    End Sub

End Class
