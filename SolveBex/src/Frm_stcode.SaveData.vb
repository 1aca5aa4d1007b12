' Supports saving stock codes on this form: it reads class codes from the database into a combo
' box, pulls the code part back out of "code = description" combo text, and keeps the seek grid in
' step with the code and description text boxes. The database provider is chosen by
' myDatabasetype, and the shared myConn, myCmd and mySqldr fields are replaced on each load.
' SaveData sends a save to AddData or EditData according to the mode that ChkMode reads from the
' form caption.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the text from its second-last character back to the first, so the "=" found last is
    ''' the leftmost one; the code is everything before it minus the separating space, e.g. "A01 =
    ''' Red" has "=" at 5, giving Mid(text, 1, 3) = "A01". Text without "=" gives "".
    ''' </summary>
    Public Function GetColorcode() As String
        Dim mIdx As Integer = 0
        GetColorcode = ""
        For mIdx = ComboColorcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboColorcode.Text, mIdx, 1) = "=" Then
                GetColorcode = Mid(ComboColorcode.Text, 1, mIdx - 2)
            End If
        Next
    End Function

    Private Sub BtnRefreshClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshClass.Click
        SetClasscode()
    End Sub

    Private Sub SetClasscode()

        Dim mSql As String

        mSql = ""

        ' 0 picks OleDb, 1 SQL Server and 2 MySQL; any other value leaves the earlier connection
        ' and command objects in place.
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

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each row becomes "Classcode = Classdes", the format GetClasscode splits; the leading
            ' blank entry, selected at index 0, means no class is chosen after a refresh.
            mSql = "Select * From Classcode Order by Classcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboClasscode.Items.Clear()
            ComboClasscode.Items.Add("")
            Do While mySqldr.Read
                ComboClasscode.Items.Add(mySqldr.Item("Classcode") & " = " & mySqldr.Item("Classdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboClasscode.Items.Count > 0 Then ComboClasscode.SelectedIndex = 0

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closing here lets a later refresh reopen the shared connection after a failed query.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Same parsing as GetColorcode, applied to the class combo.
    ''' </summary>
    Public Function GetClasscode() As String
        Dim mIdx As Integer = 0
        GetClasscode = ""
        For mIdx = ComboClasscode.Text.Length - 1 To 1 Step -1
            If Mid(ComboClasscode.Text, mIdx, 1) = "=" Then
                GetClasscode = Mid(ComboClasscode.Text, 1, mIdx - 2)
            End If
        Next
    End Function
    Private Sub AdditemFHD()
        ' With form size "ORG" there is no seek grid to keep in step, so grid updates are skipped.
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekstcode.AddNewRow()
        GridViewSeekstcode.SetFocusedRowCellValue(GridViewSeekstcode.Columns("Stcode"), TxtStcode.Text)
        GridViewSeekstcode.SetFocusedRowCellValue(GridViewSeekstcode.Columns("Stdes"), TxtStdes.Text)
        ' Adding a second row moves the grid off the filled row so its values are committed; the
        ' empty row this creates is then deleted.
        GridViewSeekstcode.AddNewRow()
        GridViewSeekstcode.DeleteRow(GridViewSeekstcode.FocusedRowHandle)
    End Sub
    Private Sub EdititemFHD()
        Dim mRow As Integer

        If myFormSize = "ORG" Then Exit Sub
        For mRow = 0 To GridViewSeekstcode.RowCount - 1
            If GridViewSeekstcode.GetRowCellValue(mRow, GridViewSeekstcode.Columns("Stcode")) = TxtStcode.Text Then
                GridViewSeekstcode.SetRowCellValue(mRow, GridViewSeekstcode.Columns("Stdes"), TxtStdes.Text)
            End If
        Next
        ' A grid that already has rows but no matching Stcode is left unchanged; only an empty
        ' grid gets the new row.
        If GridViewSeekstcode.RowCount = 0 Then
            GridViewSeekstcode.AddNewRow()
            GridViewSeekstcode.SetFocusedRowCellValue(GridViewSeekstcode.Columns("Stcode"), TxtStcode.Text)
            GridViewSeekstcode.SetFocusedRowCellValue(GridViewSeekstcode.Columns("Stdes"), TxtStdes.Text)
            GridViewSeekstcode.AddNewRow()
            GridViewSeekstcode.DeleteRow(GridViewSeekstcode.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        Dim mRow As Integer

        If myFormSize = "ORG" Then Exit Sub
        For mRow = 0 To GridViewSeekstcode.RowCount - 1
            If GridViewSeekstcode.GetRowCellValue(mRow, GridViewSeekstcode.Columns("Stcode")) = TxtStcode.Text Then
                GridViewSeekstcode.DeleteRow(mRow)
                ' Stopping after the first match avoids stepping past rows that moved up after the
                ' delete, since the loop bound was fixed at the start.
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' The save is skipped only when both add and edit rights are "N".
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then AddData() Else EditData()
    End Sub

End Class
