' Handles the buttons and combo boxes of a barcode transfer form. After most actions it puts focus
' back on the barcode box, so scanning can go on without a click. The quantity buttons change
' TxtQuan and never let the Del button take it below 1, while the remove and clear buttons act on
' the grid. SetLocationcode fills the main or transfer location combo from the Locationcode table
' through myConn and myCmd, which it builds for the current database type. GetLocationmain and
' GetLocationtrans then take the code part back out of the "code = description" text that the
' combos show.
Partial Public Class Frm_barcodereadtrans
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking the grid sends focus back to the barcode box, so the next scan is not typed into
    ''' the grid.
    ''' </summary>
    Private Sub GridView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.Click
        TxtBarcode.Focus()
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddquan.Click

        TxtQuan.Value += 1
        TxtBarcode.Focus()
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelquan.Click


        ' Decrease, then clamp: 3 becomes 2, but 1 becomes 0 and is reset to 1.
        TxtQuan.Value -= 1
        If TxtQuan.Value = 0 Then
            TxtQuan.Value = 1
        End If
        TxtBarcode.Focus()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Deletes whichever grid row has focus at the moment of the click.
        GridView.DeleteRow(GridView.FocusedRowHandle)
        TxtBarcode.Focus()
    End Sub

    Private Sub BtnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearAll.Click
        ClearAll()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub
    Private Sub BtnLocationmain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocationmain.Click
        ' "M" refills only ComboLocationmain.
        SetLocationcode("M")
    End Sub
    Private Sub BtnLocationtrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLocationtrans.Click
        ' Any value other than "M" or "X" goes to the final Else branch, which refills only
        ' ComboLocationtrans.
        SetLocationcode("T")
    End Sub
    Private Sub SetLocationcode(mType As String)
        Dim mSql As String = ""

        ' The command object comes from this Select. The next Select replaces the connection, and
        ' every query sets myCmd.Connection to that later connection before it runs.
        Select Case myDatabasetype
            Case DBType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DBType.MSSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DBType.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case DBType.Access
                myConn = New OleDb.OleDbConnection
            Case DBType.MSSQL
                myConn = New SqlClient.SqlConnection
            Case DBType.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim drAccess As OleDb.OleDbDataReader
        Dim drSQL As SqlClient.SqlDataReader
        Dim drMySQL As MySql.Data.MySqlClient.MySqlDataReader

        Dim ex As Exception
        Dim it As Integer, it2 As Integer
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Closes an open connection first, because ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' "X" fills both combos. The main list is limited to myLocationcode when myWorkBranch
            ' is "Y", and the transfer list always holds every location.
            If mType = "X" Then
                If myWorkBranch = "Y" Then
                    mSql = "Select * From Locationcode "
                    If myWorkBranch = "Y" Then
                        mSql = mSql & " Where Locationcode=@Locationcode "
                    End If
                    mSql = mSql & " Order by Locationcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        If myWorkBranch = "Y" Then
                            ' CreateParameter is held as Object and used late-bound, so the same
                            ' lines build an OleDb, SqlClient or MySql parameter for whichever
                            ' command was created. The query has only this one parameter, so
                            ' OleDb's by-position binding still matches it.
                            Dim prmLocation As Object = .CreateParameter()
                            prmLocation.ParameterName = "@Locationcode"
                            prmLocation.Value = myLocationcode
                            .Parameters.Add(prmLocation)
                        End If
                        mySqldr = .ExecuteReader
                    End With
                    ComboLocationmain.Items.Clear()
                    Do While mySqldr.Read
                        ' Each item has the form "code = description". GetLocationmain depends on
                        ' this " = " separator to recover the code.
                        ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                    Loop
                    mySqldr.Close()
                    ' Clears the parameter so the reused myCmd does not carry @Locationcode into
                    ' the next query, which has no placeholder for it.
                    myCmd.Parameters.Clear()
                Else
                    mSql = "Select * From Locationcode "
                    mSql = mSql & " Order by Locationcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ComboLocationmain.Items.Clear()
                    Do While mySqldr.Read
                        ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                    Loop
                    mySqldr.Close()
                End If
                mSql = "Select * From Locationcode "
                mSql = mSql & " Order by Locationcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ComboLocationtrans.Items.Clear()
                Do While mySqldr.Read
                    ComboLocationtrans.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                Loop
                mySqldr.Close()

            ElseIf mType = "M" Then

                mSql = "Select * From Locationcode "
                If myWorkBranch = "Y" Then
                    mSql = mSql & " Where Locationcode=@Locationcode "
                End If
                mSql = mSql & " Order by Locationcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    If myWorkBranch = "Y" Then
                        Dim prmLocation As Object = .CreateParameter()
                        prmLocation.ParameterName = "@Locationcode"
                        prmLocation.Value = myLocationcode
                        .Parameters.Add(prmLocation)
                    End If
                    mySqldr = .ExecuteReader
                End With
                ComboLocationmain.Items.Clear()
                Do While mySqldr.Read
                    ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                Loop
                mySqldr.Close()
                ' Same reset as in the "X" branch, so a later call finds myCmd with no leftover
                ' parameter.
                myCmd.Parameters.Clear()

            Else

                mSql = "Select * From Locationcode "
                mSql = mSql & " Order by Locationcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ComboLocationtrans.Items.Clear()
                Do While mySqldr.Read
                    ComboLocationtrans.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                Loop
                mySqldr.Close()

            End If
            ' Both combos get their first item selected whenever they hold items, even the combo
            ' this call did not reload. Selecting fires SelectedIndexChanged, which moves focus
            ' back to the barcode box.
            If ComboLocationmain.Items.Count > 0 Then
                ComboLocationmain.SelectedIndex = 0
            End If
            If ComboLocationtrans.Items.Count > 0 Then
                ComboLocationtrans.SelectedIndex = 0
            End If
            myConn.Close()
        Catch ex
            ' Shows mErrorMsg followed by the exception text, then closes the connection. The
            ' Finally block restores the cursor on both the success and the error path.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetLocationmain() As String

        Dim mCount As Integer = 0
        Dim mStr As String = ""

        ' Scans from position Length-1 down to 1 (Mid is 1-based) and keeps overwriting mStr, so
        ' the last match wins, which is the leftmost "=". For "A01 = Store" the "=" is at position
        ' 5, and Mid(text, 1, 3) gives "A01", dropping the space before it. Text with no "="
        ' returns "".
        For mCount = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, mCount, 1) = "=" Then
                mStr = Mid(ComboLocationmain.Text, 1, mCount - 2)
            End If
        Next mCount
        GetLocationmain = mStr
    End Function
    Public Function GetLocationtrans() As String

        Dim mCount As Integer = 0
        Dim mStr As String = ""

        ' Same extraction as GetLocationmain, applied to the transfer combo's text.
        For mCount = ComboLocationtrans.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationtrans.Text, mCount, 1) = "=" Then
                mStr = Mid(ComboLocationtrans.Text, 1, mCount - 2)
            End If
        Next mCount
        GetLocationtrans = mStr
    End Function

    Private Sub ComboLocationmain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationmain.SelectedIndexChanged
        TxtBarcode.Focus()
    End Sub
    Private Sub ComboLocationtrans_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationtrans.SelectedIndexChanged
        TxtBarcode.Focus()
    End Sub
    ''' <summary>
    ''' Leaving the quantity box returns focus to the barcode box, the same as after the quantity
    ''' buttons.
    ''' </summary>
    Private Sub TxtQuan_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TxtQuan.Leave
        TxtBarcode.Focus()
    End Sub
End Class
