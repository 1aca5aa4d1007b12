' Lets a stock total check form respond to function keys on its grid, fill the location and stock
' group pickers from the database, and read the chosen codes back. The seek and language dialogs
' hand values back and forth through the shared myFormParameterStrA rather than through return
' values. Both loaders use the shared myConn, myCmd and mySqldr objects, so they must not run at
' the same time. Each combo item is built as "code = description", and GetLocationcode and
' GetStgroupcode rely on that format to extract the code. The adjust-type handler writes a coded
' label into every grid row.
Partial Public Class Frm_checkstocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys are checked one after another rather than with ElseIf. Because Ctrl+L is tested as
    ''' e.Control And (KeyCode = L), plain L without Ctrl does nothing here.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The language dialog learns which form called it from this shared value.
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                ' Any form size other than "ORG" or "FHD" leaves the dialog at its default
                ' position.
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

    Private Sub BtnSeekBegin_Click(sender As Object, e As EventArgs) Handles BtnSeekBegin.Click
        Dim f As New Frm_seekstcode
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        f.ShowDialog(Me)
        f.Dispose()
        ' An empty or all-blank result from the seek dialog leaves TxtMultibegin unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
            GridView.Focus()
        End If
    End Sub

    Private Sub BtnSeekEnd_Click(sender As Object, e As EventArgs) Handles BtnSeekEnd.Click
        Dim f As New Frm_seekstcode
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        f.ShowDialog(Me)
        f.Dispose()
        ' Same rule as the begin button: only a non-blank result replaces TxtMultiend.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
            GridView.Focus()
        End If
    End Sub

    Private Sub BtnRefreshLocation_Click(sender As Object, e As EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub
    ''' <summary>
    ''' The provider matches myDatabasetype: 0 gives OleDb, 1 gives SqlClient and 2 gives MySql. Any
    ''' other value keeps whatever objects myConn and myCmd already hold.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim mySql As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
                myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myConn = New Data.SqlClient.SqlConnection
                myCmd = New Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
            Case 1
                myConn = New Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing an open connection first lets ConnectionString be reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboLocationmain.Items.Clear()
            ' "ALL" is always the first entry, so index 0 means no location filter unless branch
            ' mode replaces the list.
            ComboLocationmain.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' This count is at least 1 because of "ALL", so the block always runs after a
            ' successful read.
            If ComboLocationmain.Items.Count > 0 Then
                ' In branch mode the list shrinks to the user's own location alone. For example,
                ' "BR2 = North" replaces "ALL" and every loaded row, so the user cannot pick
                ' another location.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ComboLocationmain.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is also closed here on failure.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The scan runs from the second-to-last character down to the first. Each "=" found overwrites
    ''' the result, so the leftmost "=" wins. The code keeps the text before "=" minus one
    ''' character, which is the space before it. For example, "WH01 = Main" has "=" at position 6,
    ''' so the result is Mid(text, 1, 4) = "WH01". "ALL" has no "=" and returns "".
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim mI As Integer = 0
        Dim mLocationcode As String = ""
        For mI = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, mI, 1) = "=" Then
                mLocationcode = Mid(ComboLocationmain.Text, 1, mI - 2)
            End If
        Next
        Return mLocationcode
    End Function
    Private Sub BtnRefreshStgroup_Click(sender As Object, e As EventArgs) Handles BtnRefreshStgroup.Click
        SetStgroupcode()
    End Sub
    Private Sub SetStgroupcode()
        Dim mySql As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
                myCmd = New Data.OleDb.OleDbCommand
            Case 1
                myConn = New Data.SqlClient.SqlConnection
                myCmd = New Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0
                myConn = New Data.OleDb.OleDbConnection
            Case 1
                myConn = New Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ' As with locations, index 0 is "ALL", and there is no branch restriction for stock
            ' groups.
            ComboStgroupcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' This parses the "code = description" text the same way as GetLocationcode. For example, "G1
    ''' = Tools" gives "G1", and "ALL" gives "".
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mI As Integer = 0
        Dim mStgroupcode As String = ""
        For mI = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, mI, 1) = "=" Then
                mStgroupcode = Mid(ComboStgroupcode.Text, 1, mI - 2)
            End If
        Next
        Return mStgroupcode
    End Function
    ''' <summary>
    ''' Index 0 sets every row to type 1, which uses the stock card quantity. Any other index,
    ''' including -1 when nothing is selected, sets type 2, which uses the total quantity. The
    ''' leading "1" or "2" before " = " stays the same in both languages, and only the description
    ''' follows myLanguage.
    ''' </summary>
    Private Sub ComboAdjusttype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboAdjusttype.SelectedIndexChanged
        Dim I As Integer = 0
        For I = 0 To GridView.RowCount - 1
            If ComboAdjusttype.SelectedIndex = 0 Then
                If myLanguage = "TH" Then
                    GridView.SetRowCellValue(I, GridView.Columns("Adjusttype"), "1 = ใช้ จำนวนในสต๊อกการ์ด")
                Else
                    GridView.SetRowCellValue(I, GridView.Columns("Adjusttype"), "1 = Replace By Quan In Stock Card")
                End If
            Else
                If myLanguage = "TH" Then
                    GridView.SetRowCellValue(I, GridView.Columns("Adjusttype"), "2 = ใช้ จำนวนรวม")
                Else
                    GridView.SetRowCellValue(I, GridView.Columns("Adjusttype"), "2 = Replace By Total Quan")
                End If
            End If
        Next
    End Sub

End Class
