' Provides language loading, permission checks, keyboard shortcuts and grid resets for the stock
' update form. SetLanguage and SetLanguageFHD read comma-separated files from the Language folder
' and pass each line to a helper chosen by its first field. CleckPermission reads this user's
' Permission row for this form. ClearText puts the form back in Add mode and rebuilds the entry
' grid through SetTemp, which loads only the column layout of View_stcard and then appends blank
' rows. The database steps pick OleDb, SQL Server or MySQL classes from myDatabasetype (0, 1 or
' 2), and the seek buttons get their result back through the shared myFormParameterStrA.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()
        ' The file name follows the form's Name, so a renamed form silently loses its
        ' translations; with no file, the form keeps its designer text.
        Dim myPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(myPath) Then Exit Sub
        Using frd As IO.StreamReader = IO.File.OpenText(myPath)
            Dim lineInput As String
            Dim linWord() As String
            Dim txt As String

            ' The group combo is emptied before any CMB line runs, so entries from the file
            ' replace the existing ones instead of being added to them.
            Me.ComboStgroupcode.Items.Clear()
            lineInput = frd.ReadLine
            While lineInput IsNot Nothing
                ' Each line is tag, then arguments; only field 0 is trimmed, and the whole split
                ' array is handed on so each helper reads its own fields.
                linWord = Split(lineInput, ",")
                txt = Trim(linWord(0))

                If txt = "LAB" Or
                   txt = "BTN" Or
                   txt = "CHB" Or
                   txt = "TOT" Or
                   txt = "GRB" Or
                   txt = "TAB" Then ShowLangText(Me, Me.TabControl, Me.ToolTip, linWord)

                If txt = "RBT" Then ShowLangRadio(Me, Me.TabControl, linWord)
                If txt = "CMB" Then ShowLangCombo(Me, Me.TabControl, linWord)
                If txt = "FRM" Then ShowLangForm(Me, linWord)
                If txt = "TST" Or
                   txt = "TSP" Then ShowLangToolStrip(Me, linWord)
                If txt = "GRD" Then
                    ShowLangGrid(Me, Me.GridView, linWord)
                End If
                ' For MSG lines the second field picks which message field is filled; for example
                ' a line "MSG,ERR,..." sets mErrorMsg, which later prefixes every database error
                ' box in this form.
                If txt = "MSG" Then
                    If linWord(1) = "ADD" Then mAddMsg = ShowLangMSG(linWord(1), linWord)
                    If linWord(1) = "EDT" Then mEditMsg = ShowLangMSG(linWord(1), linWord)
                    If linWord(1) = "ERR" Then mErrorMsg = ShowLangMSG(linWord(1), linWord)
                    If linWord(1) = "DUP" Then mDupMsg = ShowLangMSG(linWord(1), linWord)
                    If linWord(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(linWord(1), linWord)
                    If linWord(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(linWord(1), linWord)

                End If

                lineInput = frd.ReadLine
                ' Checked only after reading the next line, so a blank first line is still
                ' processed, but any later blank line stops the loop. At end of file ReadLine
                ' gives Nothing, which VB's Trim turns into an empty string, so end of file stops
                ' the loop too.
                If Trim(lineInput).Length = 0 Then Exit While
            End While

            frd.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Does the same job as SetLanguage for the FHD layout, reading the file named with an FHD
    ''' suffix and targeting TabControlFHD and the seek grid; it has no MSG lines and leaves the
    ''' combo items alone.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim MyPath As String
        Dim MyGridPosition As Integer = 0
        Dim ProcessLang As String = ""

        'SET FORMATTRIBUTE-------------------------------------------------------------------------------
        MyPath = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not IO.File.Exists(MyPath) Then Exit Sub

        Using frd As IO.StreamReader = IO.File.OpenText(MyPath)
            Dim linWord() As String
            Dim txt As String

            Dim lineInput As String = frd.ReadLine
            While lineInput IsNot Nothing
                linWord = Split(lineInput, ",")
                txt = Trim(linWord(0))

                If txt = "LAB" Or
                   txt = "BTN" Or
                   txt = "CHB" Or
                   txt = "TOT" Or
                   txt = "GRB" Or
                   txt = "TAB" Then ShowLangText(Me, Me.TabControlFHD, Me.ToolTip, linWord)
                If txt = "RBT" Then ShowLangRadio(Me, Me.TabControlFHD, linWord)
                If txt = "CMB" Then ShowLangCombo(Me, Me.TabControlFHD, linWord)
                If txt = "FRM" Then ShowLangForm(Me, linWord)
                If txt = "TST" Or
                   txt = "TSP" Then ShowLangToolStrip(Me, linWord)
                If txt = "GRD" Then ShowLangGrid(Me, Me.GridViewSeekstcode, linWord)

                lineInput = frd.ReadLine
                If Trim(lineInput).Length = 0 Then Exit While
            End While

            frd.Close()
        End Using
    End Sub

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
        Try
            Dim CanUser As String = ""
            Dim CanForm As String = Me.Name
            ' OleDb binds parameters by position, so "?" is used and the two AddWithValue calls
            ' must stay in Usercode, then Formname order. SQL Server and MySQL match them by the @
            ' names.
            Dim ParamUser As String = If(myDatabasetype = 0, "?", "@Usercode")
            Dim ParamForm As String = If(myDatabasetype = 0, "?", "@Formname")

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            CanUser = "Select * From Permission Where Usercode=" & ParamUser & " "
            CanUser = CanUser & "And Formname=" & ParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = CanUser
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", CanForm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used; if no row exists the permission fields keep
            ' their earlier values and the form stays fully usable.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Me.mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                Me.mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                Me.mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                Me.mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                Me.mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Values are upper-cased first, so "n" or "N" in the table both disable saving.
                If mCanadd = "N" Then
                    Me.ToolStripSave.Enabled = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' Closing is queued with BeginInvoke so the form closes after the current call
                    ' has returned instead of in the middle of it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            ' mErrorMsg comes from an "MSG,ERR" line in the language file, so the text shown
            ' depends on SetLanguage having run first.
            MessageBox.Show(Me.mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_updatestock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Key codes 13 (Enter) and 40 (Down arrow) move focus to the next control, and 38 (Up
        ' arrow) sends Shift+Tab to move back. The function keys map F2 to save, F4 to clear, F7
        ' to find, F9 to close and F12 to toggle the mode shown in the title.
        If e.KeyCode = 13 Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = 40 Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = 38 Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = 113 Then
            Call SaveData()

        ElseIf e.KeyCode = 115 Then
            Call ClearText()

        ElseIf e.KeyCode = 118 Then
            Call FindSTData()

        ElseIf e.KeyCode = 120 Then
            Me.Close()

        ElseIf e.KeyCode = 123 Then
            Me.Text = SwitchMode(Me.Text)

        ElseIf (e.Control = True And e.KeyCode = Keys.L) Then
            ' With myVersion "SS" Ctrl+L does nothing; otherwise the language editor gets this
            ' form's name through the shared myFormParameterStrA.
            If myVersion = "SS" Then
            Else
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                If myFormSize = "ORG" Then
                    f.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    f.StartPosition = FormStartPosition.CenterScreen
                End If
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' The title goes back to the Add mode text, the range boxes are emptied, the grid gets new
    ''' blank rows and the group list is reloaded. The progress bar is left visible at 0.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")

        Me.TxtStfirst.Text = ""
        Me.TxtStend.Text = ""

        Call SetTemp()
        Call SetStgroupcode()

        Me.ProgressBar.Visible = True
        Me.ProgressBar.Value = 0
    End Sub
    Private Sub SetTemp()
        Dim Xrow As Integer

        ' mChkLoop stays False while rows are being added and is set back to True in Finally, so
        ' it is restored even when loading fails.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim sql As String = ""
        Dim Stmain As DataSet

        ' Stdcost is aliased five times only to create the extra Remain, Updatestock, Stcut,
        ' Sumcost and Cost columns in the bound table. Filtering on Stcode='BLANK' makes the query
        ' return the column layout and, unless an item really has that code, no rows.
        sql = "Select View_stcard.*,Stdcost As Remain,Stdcost As Updatestock,Stdcost As Stcut, Stdcost As Sumcost , Stdcost As Cost "
        sql = sql & " From View_stcard Where Stcode='BLANK' "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            Stmain = New DataSet
            myAdapter.Fill(Stmain, "View_stcard")

            GridControl.DataSource = Stmain.Tables("View_stcard")

            ' Adds 36 empty entry rows. Each new row gets the focus, so SetFocusedRowCellValue
            ' fills that row: blank text in the code, description and count columns and 0 in the
            ' numeric ones.
            For Xrow = 1 To 36
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), CDbl(0))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), CDbl(0))
                GridView.SetFocusedRowCellValue(GridView.Columns("Remain"), CDbl(0))
                GridView.SetFocusedRowCellValue(GridView.Columns("Updatestock"), CDbl(0))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), CDbl(0))
            Next
            ' Puts the focus back on the first blank row, ready for entry.
            GridView.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(Me.mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            ' Closing a second time after the Try block is harmless, because ADO.NET connections
            ' accept Close on a connection that is already closed.
            myConn.Close()
        End Try

    End Sub
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim sql As String = ""
        Dim sds As DataSet

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' 'XXXXBLANKXXXX' is used as a code that should match nothing, so the seek grid gets
            ' Stcodemain's columns with no rows.
            sql = "Select * from Stcodemain Where Stcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            sds = New DataSet
            myAdapter.Fill(sds, "Stcodemain")

            GridControlSeekstcode.DataSource = sds.Tables("Stcodemain")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(Me.mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try

    End Sub
    Private Sub BtnSeekfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekfirst.Click
        Dim f As New Frm_seekstcode
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        ' The dialog is modal and owned by this form; the chosen code comes back through
        ' myFormParameterStrA, not as a return value.
        f.ShowDialog(Me)
        f.Dispose()
        ' The text box is changed only when the shared value is not blank, so a lookup that leaves
        ' it empty keeps the current start code.
        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtStfirst.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        Dim f As New Frm_seekstcode
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        f.ShowDialog(Me)
        f.Dispose()
        ' The same hand-back as the start-code button, but the value goes into the end of the
        ' stock-code range.
        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtStend.Text = myFormParameterStrA
        End If

    End Sub

    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        ' Reloads the group list on request without clearing the grid or the range boxes.
        SetStgroupcode()
    End Sub

End Class
