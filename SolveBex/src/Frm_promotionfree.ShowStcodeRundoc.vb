' Handles the promotion form's stock-code lookups, document numbering, promotion-type switching
' and shortcut keys. Editing the Prcode column of GridView triggers a lookup in Stcodemain or a
' group lookup, chosen by the promotion type, and the result is written back into the focused row.
' Rundoc reads the branch's Docno row to propose the next promotion code. All database work shares
' the myConn, myCmd and mySqldr fields, picks its provider from myDatabasetype, and opens and
' closes the connection within each call. The mChkLoop flag blocks the cell-change handler while
' ShowStcode writes its own cells.
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one Stcodemain row by code and copies its Stcode and Stdes into the Procode and Prodes
    ''' cells of GridView's focused row.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim MySql As String = ""
        ' While this is False, GridView_CellValueChanged exits at once, so the cell writes below
        ' do not start another lookup. Both the success path and the Catch set it back to True.
        mChkLoop = False
        ' myDatabasetype 0 uses OleDb, 1 uses the SQL Server client and 2 uses the MySQL client.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb takes positional "?" placeholders and the other providers take named
            ' "@Stcode". The single parameter added below serves both forms.
            If myDatabasetype = 0 Then
                MySql = "Select * From Stcodemain " _
                       & "where Stcode = ? "
            Else
                MySql = "Select * From Stcodemain " _
                       & "where Stcode = @Stcode "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = MySql
                .Connection = myConn
                ' The parameter is held as Object and set through late binding, so one block works
                ' for whichever provider's command was created.
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Stcode"
                mParam.Value = SeekCode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. When there is no match, the grid is left
            ' unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), mySqldr.Item("Stdes"))
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            mChkLoop = True
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mValue As String
        Dim mColumn As String
        ' Ignores the cell writes that ShowStcode makes while it fills the row.
        If mChkLoop = False Then Exit Sub
        mColumn = e.Column.Name
        ' Only Prcode edits start a lookup, and a value of "-" is skipped. Type index 1 or 5 looks
        ' up a group code, 2 or 6 looks up a stock code, and any other index does nothing.
        If mColumn = "Prcode" Then
            mValue = e.Value
            If Trim(mValue) <> "-" Then
                If ComboProtype.SelectedIndex = 1 Or ComboProtype.SelectedIndex = 5 Then
                    ShowStgroupcode(mValue)
                ElseIf ComboProtype.SelectedIndex = 2 Or ComboProtype.SelectedIndex = 6 Then
                    ShowStcode(mValue)
                End If
            End If
        End If
    End Sub
    Private Sub BtnRundoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Puts the caption in Add mode and sets mChkrundoc to "Y" before a new code is proposed.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"

        Call Rundoc()
    End Sub
    ''' <summary>
    ''' Proposes the next promotion code from the current branch's Docno row. The stored counter is
    ''' only read here, and this method does not write Docno.
    ''' </summary>
    Private Sub Rundoc()
        ' A myRunDoc value of "N" turns automatic numbering off, leaving TxtPromotioncode as it
        ' is.
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim MySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If myDatabasetype = 0 Then
                MySql = "Select * From Docno " _
                     & "Where BranchNo = ?"
            Else
                MySql = "Select * From Docno " _
                     & "Where BranchNo = @BranchNo"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = MySql
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@BranchNo"
                mParam.Value = myBranchNo
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' With Procoderef "PR", branch "01" and Procoderun 41, the work-branch form is
                ' "PR01-" & RunDigit(42). The other form is "PR" & RunDigit(42).
                If myWorkBranch = "Y" Then
                    Me.TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Procoderun") + 1)
                Else
                    Me.TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & RunDigit(mySqldr.Item("Procoderun") + 1)
                End If

            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ComboProtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProtype.SelectedIndexChanged
        ' Index 0 loads the template by type, and indexes 1 and 2 both call SetTemp. Other indexes
        ' change nothing here.
        If Me.ComboProtype.SelectedIndex = 0 Then
            Call SetTempByType()
        ElseIf Me.ComboProtype.SelectedIndex = 1 Then
            Call SetTemp()
        ElseIf Me.ComboProtype.SelectedIndex = 2 Then
            Call SetTemp()
        End If
    End Sub

    Private Sub GridViewStcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStcode.GotFocus
        ' Turning KeyPreview off while this grid has focus sends keys to the grid's own KeyDown
        ' handler instead of the form. LostFocus turns it back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridViewStcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewStcode.KeyDown
        Dim f As Frm_language
        Dim mPoint As Point
        ' These mirror the form's function keys: F2 save, F3 delete, F4 clear, F5 print with "P",
        ' F6 print with "D", F9 close and F12 switch mode.
        If e.KeyCode = Keys.F2 Then Call SaveData()
        If e.KeyCode = Keys.F3 Then Call DeleteData()
        If e.KeyCode = Keys.F4 Then Call ClearText()
        If e.KeyCode = Keys.F5 Then Call PrintData("P")
        If e.KeyCode = Keys.F6 Then Call PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Ctrl+L opens the language dialog, which is not shown when myVersion is "SS". The form's
        ' name is passed to the dialog through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                f = New Frm_language
                mPoint = New Point(myScreenX, myScreenY)
                f.Location = mPoint
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub

    Private Sub GridViewStcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStcode.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub RpStcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick
        ' The seek dialog is modal. Afterwards the chosen code is read from the shared
        ' myFormParameterStrA.
        Dim f As New Frm_seekstcode
        Dim mPoint As Point
        mPoint = New Point(myScreenX, myScreenY)
        f.Location = mPoint
        f.ShowDialog(Me)
        f.Dispose()
        ' A blank or whitespace-only value skips loading the detail.
        If Trim(myFormParameterStrA).Length > 0 Then Call ShowStcodeDetail(myFormParameterStrA)

    End Sub
End Class
