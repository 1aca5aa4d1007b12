' Looks up project, open and location codes and copies the matched values into text boxes or the
' focused grid row, and bulk-adds grid rows for stock codes. Every lookup stores provider-specific
' objects in the shared fields myConn and myCmd, chosen by myDatabasetype (0 OleDb, 1 SQL Server,
' 2 MySQL). It opens them with myStrConn, runs a one-parameter query, uses only the first returned
' row and closes the connection. The two seek buttons show a modal picker, then read the shared
' myFormParameterStrA and pass any non-blank value to the matching lookup. Quick generation
' appends one grid row per flagged stock code and calls ShowStcode for each new row.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Here the provider objects are replaced before the empty-code check, so an empty SeekCode
    ''' still discards the previous myConn and myCmd.
    ''' </summary>
    Private Sub ShowLocationcode(SeekCode As String)
        Dim oCmd As String

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Try
            ' An empty code returns before any connection is opened.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                ' The connection string can only be changed while the connection is closed, so an
                ' open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds the positional "?" marker by parameter order, so the single parameter
            ' named @SeekCode below serves every provider.
            oCmd = "Select * From Locationcode Where Locationcode=" & If(myDatabasetype = 0, "?", "@SeekCode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = oCmd
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. HasRows reports whether the query returned
            ' anything, so no match leaves the grid cell unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            mySqldr.Close()

            ' The stock check runs even when no location matched, using whatever Stquan the
            ' focused row already holds.
            Dim StockQuan As Decimal = Me.GridView.GetFocusedRowCellValue("Stquan")
            CheckQuanInStock(StockQuan)

            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a conversion error on Stquan, is reported with the mErrorMsg
            ' prefix, and the connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub RpReduceitemmoney_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick

    End Sub


    Private Sub BtnSeekProjectcode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekProjectcode.Click
        Dim FormSeek As Frm_seekprojectcode
        FormSeek = New Frm_seekprojectcode

        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Any other
        ' value keeps the dialog's own start position.
        If myFormSize = "ORG" Then
            FormSeek.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            FormSeek.StartPosition = FormStartPosition.CenterScreen
        End If

        FormSeek.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        FormSeek.Dispose()
        ' Whitespace-only values are ignored, but a non-blank value is passed untrimmed, so
        ' surrounding spaces reach the query.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowProjectcode(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowProjectcode(SeekCode As String)
        Dim oCmd As String

        ' Unlike ShowLocationcode, this lookup checks for an empty code before creating the
        ' provider objects.
        If SeekCode.Length = 0 Then Exit Sub


        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select


        oCmd = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            oCmd = "Select * From Projectcode Where Projectcode=" & If(myDatabasetype = 0, "?", "@SeekCode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = oCmd
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' On no match the text box keeps its previous content.
                Me.TxtProjectcode.Text = mySqldr.Item("Projectcode")
            End If
            mySqldr.Close()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekOpencode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekOpencode.Click
        Dim FormSeek As Frm_seekopencode
        FormSeek = New Frm_seekopencode

        If myFormSize = "ORG" Then
            FormSeek.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            FormSeek.StartPosition = FormStartPosition.CenterScreen
        End If

        FormSeek.ShowDialog(Me)
        FormSeek.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowOpencode(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowOpencode(SeekCode As String)
        Dim oCmd As String

        If SeekCode.Length = 0 Then Exit Sub


        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select


        oCmd = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            oCmd = "Select * From Opencode Where Opencode=" & If(myDatabasetype = 0, "?", "@SeekCode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = oCmd
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Code and description come from the same row, so they stay consistent.
                Me.TxtOpencode.Text = mySqldr.Item("Opencode")
                Me.TxtOpendes.Text = mySqldr.Item("Opendes")
            End If
            mySqldr.Close()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnQuickGen_Click(sender As System.Object, e As System.EventArgs) Handles BtnQuickGen.Click

        Cursor.Current = Cursors.WaitCursor

        Dim nCtr As Integer
        Dim SCode As String

        ' mChkLoop stays False for the whole bulk add. The Finally block sets it back to True even
        ' when an error occurs.
        mChkLoop = False

        SetTempBlank()
        SetTempSN()

        ' Only a connection is created here. The adapter below builds its own command.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select


        Dim oCmd As String = ""
        ' The query is a fixed literal with no parameters. Ordering by Stcode makes the new rows
        ' appear in code order.
        oCmd = "Select * From Stcodemain Where Cuttype='Y' Order By Stcode "

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(oCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(oCmd, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(oCmd, myConn)
            End Select

            Dim ds As New DataSet
            ' The matching rows are copied into memory, so the loop works over the DataSet rather
            ' than an open reader.
            myAdapter.Fill(ds, "Stcodemain")

            SCode = ""
            Dim NItem As Integer = 0

            For nCtr = 0 To ds.Tables("Stcodemain").Rows.Count - 1
                SCode = ds.Tables("Stcodemain").Rows(nCtr).Item("Stcode")
                ' The new item number is one more than the Item of the current last row. For
                ' example, a last Item of 4 gives the new row 5, and the next pass reads that 5
                ' and writes 6.
                Me.GridView.MoveLast()
                NItem = Me.GridView.GetFocusedRowCellValue("Item")
                Me.GridView.AddNewRow()
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Item"), NItem + 1)
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Stcode"), SCode)
                ' Item and Stcode are set first, so ShowStcode runs while the newly added row is
                ' focused.
                Call ShowStcode(SCode, 1)
            Next nCtr

            myConn.Close()

            ' After the rows are added, focus returns to the first row.
            Me.GridView.MoveFirst()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The cursor, mChkLoop and the connection are restored or closed here, whether the
            ' loop finished or failed.
            Cursor.Current = Cursors.Default
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

End Class
