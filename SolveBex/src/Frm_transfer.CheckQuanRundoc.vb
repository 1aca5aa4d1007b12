' Checks stock for the focused grid row, builds placeholders and parameters for the current
' database type, maps grid shortcut keys, suggests the next transfer number and loads transfers.
' All the queries share the form-level myConn, myCmd and mySqldr. CheckQuanInStock reuses whatever
' connection myConn holds and does not open one. Rundoc replaces myConn and myCmd with new objects
' and closes the connection when it finishes. QueryParameter and AddQueryParameter are used in
' pairs, and their call order must match the order of the placeholders in the SQL text.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the Stcoderemain total to the Stcard balance and subtracts mStquan. When Stminus is "N"
    ''' and the result is below zero, it warns and zeroes Quan and Stquan. For example, 5 + 3 - 10 =
    ''' -2 triggers the warning.
    ''' </summary>
    Private Sub CheckQuanInStock(mStquan As Decimal)
        Dim mRemain As Decimal, mstminus As String
        Dim sql As String = ""
        Dim ChkStremain As Decimal = 0

        '*** Check stock in Stcoderemain
        sql = "Select Sum(Stremain) As ChkStremain From Stcoderemain Where Stcode =" & QueryParameter("Stcode") & " "
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = sql
            .Connection = myConn
            .Parameters.Clear()
            ' OleDb placeholders are positional "?", so each AddQueryParameter must come in the
            ' same order as its QueryParameter in the SQL.
            AddQueryParameter("Stcode", GridView.GetFocusedRowCellValue("Stcode"))
            mySqldr = .ExecuteReader
        End With
        ' A Sum query returns one row even when nothing matches, but its value is NULL then, hence
        ' the IsDBNull check that keeps ChkStremain at 0.
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr("ChkStremain")) = False Then
                ChkStremain = mySqldr("ChkStremain")
            End If
        End If
        mySqldr.Close()

        sql = "Select * From Stcodemain Where Stcode =" & QueryParameter("Stcode") & " "
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = sql
            .Connection = myConn
            .Parameters.Clear()
            AddQueryParameter("Stcode", GridView.GetFocusedRowCellValue("Stcode"))
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            ' If no Stcodemain row exists, mstminus stays Nothing, so the "N" test below is false
            ' and no warning is shown.
            mstminus = mySqldr("Stminus")
        End If
        mySqldr.Close()

        ' Rows whose SNtype is "Y" are summed across all locations; other rows only at their
        ' source location.
        Dim mUseLocation As Boolean = (GridView.GetFocusedRowCellValue("SNtype") <> "Y")
        sql = "Select Sum(Instock-Outstock) As Remain From Stcard Where Stcode =" & QueryParameter("Stcode") & " "
        If mUseLocation Then
            sql = sql & " And Locationcode =" & QueryParameter("Locationcode") & " "
        End If
        ' Movements already posted under the current document number are excluded, so re-editing a
        ' saved transfer does not count its own quantities twice.
        sql = sql & " And Refdoc <>" & QueryParameter("Refdoc") & " "
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = sql
            .Connection = myConn
            .Parameters.Clear()
            AddQueryParameter("Stcode", GridView.GetFocusedRowCellValue("Stcode"))
            If mUseLocation Then
                AddQueryParameter("Locationcode", GetLocation(GridView.GetFocusedRowCellValue("Locationsrc")))
            End If
            AddQueryParameter("Refdoc", TxtDocno.Text)
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        mRemain = 0
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr("Remain")) = False Then
                mRemain = mySqldr("Remain")
            End If
        End If
        mySqldr.Close()
        ' Clearing here leaves no leftover parameters for the next command that reuses myCmd.
        myCmd.Parameters.Clear()

        If mstminus = "N" Then
            If (ChkStremain + mRemain - mStquan) < 0 Then

                MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mChkLoop = False
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                mChkLoop = True
            Else
            End If
        Else
        End If
    End Sub

    Private Function QueryParameter(name As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & name
    End Function

    Private Sub AddQueryParameter(name As String, value As Object)
        ' A missing grid value is sent as an empty string instead of Nothing or DBNull.
        If value Is Nothing OrElse IsDBNull(value) Then
            value = String.Empty
        End If
        Dim param As System.Data.IDataParameter = myCmd.CreateParameter()
        ' The "@" name is set for every provider; with OleDb "?" placeholders only the position
        ' matters.
        param.ParameterName = "@" & name
        param.Value = value
        myCmd.Parameters.Add(param)
    End Sub

    ''' <summary>
    ''' Turning KeyPreview off while the grid has focus lets GridView_KeyDown take the function
    ''' keys. Leaving the grid turns it back on for the form.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Each key is tested separately: F2 saves, F3 deletes, F4 clears, F5 and F6 print with "P" or
    ''' "D", F9 closes and F12 switches the mode.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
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
        ' Ctrl+L opens the language form unless myVersion is "SS". The form name is passed through
        ' myFormParameterStrA.
        If (e.Control And e.KeyCode = Keys.L) Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frmlang As New Frm_language
                With frmlang
                    If myFormSize = "ORG" Then
                        .Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        .StartPosition = FormStartPosition.CenterScreen
                    End If
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    ''' <summary>
    ''' Shows the next number without saving it: the Transferdocref prefix, then the branch and "-"
    ''' when myWorkBranch is "Y", then RunDigit of Transferdocrun + 1. For example, a run of 41
    ''' passes 42.
    ''' </summary>
    Private Sub Rundoc()
        Dim sql As String
        If myRunDoc = "N" Then
            Exit Sub
        End If
        ' Any other myDatabasetype keeps the previous connection and command objects.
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
        sql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            '*** Rundoc 
            sql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    TxtDocno.Text = Trim(mySqldr("Transferdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Transferdocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr("Transferdocref")) & RunDigit(mySqldr("Transferdocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' On failure TxtDocno keeps its old text and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim frm As New Frm_seektransfer

        With frm
            If myFormSize = "ORG" Then
                .Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                .StartPosition = FormStartPosition.CenterScreen
            End If
            .ShowDialog(Me)
            .Dispose()
        End With
        ' The seek form returns its choice in myFormParameterStrA; a blank value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowTransfer(myFormParameterStrA)
        End If

    End Sub

    Private Sub TxtDocno_Leave(sender As Object, e As EventArgs) Handles TxtDocno.Leave
        ' Leaving the number box with any text loads that transfer.
        If TxtDocno.Text.Length > 0 Then
            ShowTransfer(TxtDocno.Text)
        End If
    End Sub

End Class
