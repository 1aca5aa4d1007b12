' Lets the user pick a serial-numbered stock row for the item code in TxtStcode and returns the
' choice through the shared myFormParameterStrA, B and C fields. Load clears those fields, applies
' the language file, searches at once if an item code was already filled in, and starts a timer
' that moves focus to the search box. SeekData reads Stcard rows matching the item code, part of
' the serial text and SNstatus 'Y', and also the current location when branch work is on.
' Confirming a row copies its serial, location and item row into the shared fields and closes the
' form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data
Imports MySql.Data.MySqlClient
Public Class Frm_snshowtrans
    ''' <summary>
    ''' Prefix for every error message box; a MSG line in the language file whose second field is
    ''' ERR replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_snshowtrans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so a caller sees empty strings if the form closes without a row being
        ' chosen.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""

        Call SetLanguage()

        ' With an empty item code no search runs until the user asks for one.
        If (Trim(TxtStcode.Text).Length > 0) Then
            Call SeekData()
        End If
        ' Focus is moved on the first timer tick because the form is not yet visible during Load.
        TimerFocus.Enabled = True
    End Sub
    Private Sub SetLanguage()
        Dim strbuf As String
        Dim bufTrim As String
        Dim strarr() As String
        Dim mFilename As String
        ' Each line is comma separated, and its first field is a tag that picks the helper
        ' applying the rest.
        mFilename = System.Windows.Forms.Application.StartupPath + "\Language\Frm_snshowtrans.ns"
        If File.Exists(mFilename) = False Then
            Exit Sub
        End If

        Using StrLine As System.IO.StreamReader = System.IO.File.OpenText(mFilename)
            strbuf = StrLine.ReadLine

            Do While strbuf IsNot Nothing
                strarr = Split(strbuf, ",")
                bufTrim = Trim(strarr(0))
                If bufTrim = "LAB" Or bufTrim = "BTN" Or bufTrim = "CHB" Or bufTrim = "TOT" Or bufTrim = "GRB" Or bufTrim = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strarr)
                End If
                If bufTrim = "RBT" Then ShowLangRadio(Me, TabControl, strarr)
                If bufTrim = "CMB" Then ShowLangCombo(Me, TabControl, strarr)
                If bufTrim = "FRM" Then ShowLangForm(Me, strarr)
                If bufTrim = "TST" Or bufTrim = "TSP" Then ShowLangToolStrip(Me, strarr)
                If bufTrim = "GRD" Then ShowLangGrid(Me, GridView, strarr)
                If bufTrim = "MSG" Then
                    If strarr(1) = "ERR" Then mErrorMsg = ShowLangMSG(strarr(1), strarr)
                End If
                strbuf = StrLine.ReadLine
                ' Reading stops at the first blank line or at end of file, since Trim of Nothing
                ' gives an empty string, so entries after a blank line are ignored.
                If Trim(strbuf).Length = 0 Then Exit Do
            Loop
            StrLine.Close()
        End Using
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub

    Private Sub SeekData()
        ' The shared connection and command objects are recreated on each search to match the
        ' configured database type.
        Select Case myDatabasetype
            Case DatabaseTypes.Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DatabaseTypes.SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case DatabaseTypes.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim ds As DataSet
        Dim mySql As String = ""
        ' "N" searches every location; any other value limits rows to myLocationcode.
        If myWorkBranch = "N" Then
            mySql = "Select * From Stcard Where Stcode = @Stcode And Inseries Like @Seek And SNstatus = 'Y' Order By Inseries"
        Else
            mySql = "Select * From Stcard Where Stcode = @Stcode And Inseries Like @Seek And SNstatus = 'Y' And " & _
               " Locationcode = @Locationcode Order By Inseries"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case DatabaseTypes.Access
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case DatabaseTypes.SqlServer
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case DatabaseTypes.MySql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            ' OleDb binds parameters by position, not name, so they are added in the order they
            ' appear in the SQL.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Stcode", TxtStcode.Text)
            ' The wildcards make the typed text match anywhere in Inseries; for example "12"
            ' matches "A123", and empty text matches every serial.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            If myWorkBranch <> "N" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", myLocationcode)
            ds = New DataSet
            myAdapter.Fill(ds, "Stcard")
            ' The Inseries, Locationcode and Stcarditem columns read later come from this Select *
            ' result.
            GridControl.DataSource = ds.Tables("Stcard")
            myConn.Close()
            TxtSeek.Focus()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With no rows nothing is copied and the form stays open.
        If GridView.RowCount = 0 Then Exit Sub
        ' Does the same copy as BtnOk_Click.
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Inseries")
        myFormParameterStrB = GridView.GetFocusedRowCellValue("Locationcode")
        myFormParameterStrC = GridView.GetFocusedRowCellValue("Stcarditem")
        Me.Close()
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If GridView.RowCount = 0 Then Exit Sub
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Inseries")
        myFormParameterStrB = GridView.GetFocusedRowCellValue("Locationcode")
        myFormParameterStrC = GridView.GetFocusedRowCellValue("Stcarditem")
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()

    End Sub

    Private Sub Frm_snshowtrans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim myLanguage As Frm_language
        ' Ctrl+L opens the language editor, except when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' myFormParameterStrA holds the form name while the editor is open, and is emptied
                ' again after, so the caller gets no serial from it.
                myFormParameterStrA = "Frm_snshowtrans"
                myLanguage = New Frm_language
                myLanguage.Location = New System.Drawing.Point(129, 101)
                myLanguage.ShowDialog()
                myLanguage.Dispose()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub TimerFocus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerFocus.Tick
        ' Disabled at once so focus is set only once.
        TimerFocus.Enabled = False
        TxtSeek.Focus()
    End Sub

    Private Sub TxtSeek_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSeek.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reruns the search and returns focus to the box so the user can keep narrowing
            ' the text.
            Call SeekData()
            TxtSeek.Focus()
        End If
    End Sub
End Class
