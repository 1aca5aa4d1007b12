Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

''' <summary>
''' The handlers of Frm_personcode's phone grid, seek panel, copy and webcam buttons, and Rundoc,
''' like the same buttons of Frm_arcode.
''' </summary>
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkLoop is held False while rows are added or removed and set back to True at the end, the
    ''' same guard that SetTempphone uses while it fills the grid. The new row's cells are set to ""
    ''' so they do not stay DBNull.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Personphonetype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Personphoneno"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Personphoneext"), "")
        ' The second new row ends the edit of the first and is then deleted.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' The RowCount check means that clicking Remove on an empty grid does nothing.
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' While the grid has focus the form does not preview keystrokes; GridView_KeyDown carries
        ' the function keys instead.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' These are the same function keys as in Frm_personcode_KeyDown. Enter and the arrow keys are
    ''' left out here, so they keep their normal behaviour inside the grid.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        End If
    End Sub
    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles BtnCopy.Click
        ' Copies the address into the address-by-card boxes beside the button.
        TxtPersonlawaddr1.Text = TxtPersonaddr1.Text
        TxtPersonlawaddr2.Text = TxtPersonaddr2.Text
    End Sub
    Private Sub BtnWebcam_Click(sender As Object, e As EventArgs) Handles BtnWebcam.Click
        ' The captured image path comes back in myFormParameterStrA.
        If CheckForm("Frm_webcam") = False Then
            Dim ObjForm As New Frm_webcam
            ObjForm.ShowDialog()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            ' mPathfile keeps the path of the picture now shown. ClearText and BtnRemovePicture
            ' set it back to "".
            Picture.Image = System.Drawing.Image.FromFile(myFormParameterStrA)
            mPathfile = myFormParameterStrA
            ' The shared value is cleared after use, so a later reader of myFormParameterStrA does
            ' not pick up this path again.
            myFormParameterStrA = ""
        End If
    End Sub
    Private Sub BtnSeekpersoncode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekpersoncode.Click
        SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Finds people whose code or name contains the seek text. For example, "01" becomes "%01%" and
    ''' matches "P0012". Empty text becomes "%%", which matches every row with a non-NULL code or
    ''' name. Unlike ShowPersoncode, there is no BranchNo filter.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam1 As String = "@Seek1"
            Dim mParam2 As String = "@Seek2"
            ' OleDb binds "?" by position, so the two AddWithValue calls below must stay in the
            ' same order as the placeholders in the SQL.
            If myDatabasetype = 0 Then mParam1 = "?" : mParam2 = "?"
            mStr = "Select * From Personcode Where Personcode Like " & mParam1 & " or Personname Like " & mParam2
            mStr = mStr & " Order by Personcode "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekpersoncode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekpersoncode.Text & "%")
            Dim Mydataset As New DataSet
            myAdapter.Fill(Mydataset, "Personcode")
            ' A new DataSet is bound on each search, so earlier results are replaced and not
            ' appended.
            GridControlSeekpersoncode.DataSource = Mydataset.Tables("Personcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub GridViewSeekpersoncode_Click(sender As System.Object, e As System.EventArgs) Handles GridViewSeekpersoncode.Click
        If GridViewSeekpersoncode.RowCount > 0 Then
            ' Loading goes through ShowPersoncode, which also switches the title to Edit mode when
            ' the code is found in the current branch.
            ShowPersoncode(GridViewSeekpersoncode.GetFocusedRowCellValue("Personcode"))
        End If
    End Sub
    Private Sub BtnCleartext_Click(sender As System.Object, e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the text box is cleared. The earlier results stay in the grid until the next
        ' search.
        TxtSeekpersoncode.Text = ""
    End Sub
    ''' <summary>
    ''' Shows the next person code of this branch from Docno, in the form AddData numbers it when
    ''' it saves with mChkrundoc = "Y".
    ''' </summary>
    Private Sub Rundoc()
        Dim strSQL As String
        ' When numbering is off, TxtPersoncode is left as it is.
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' myCmd was just created, but the parameters are cleared anyway so that only the
            ' BranchNo value added next is bound.
            myCmd.Parameters.Clear()
            strSQL = "Select * From Docno Where BranchNo = " + AddParameter(myCmd, myBranchNo)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Read's result is ignored and HasRows is checked instead. Only the first Docno row
            ' for the branch is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' Personcoderun is incremented before formatting. For example, Personcoderef
                    ' "P", branch "01" and a run of 41 give "P" & "01" & "-" & RunDigit(42).
                    TxtPersoncode.Text = Trim(mySqldr("Personcoderef")) + Trim(myBranchNo) + "-" + RunDigit(mySqldr("Personcoderun") + 1)
                Else
                    ' Without branch work, the branch number and the hyphen are left out: "P" &
                    ' RunDigit(42) for the same row.
                    TxtPersoncode.Text = Trim(mySqldr("Personcoderef")) + RunDigit(mySqldr("Personcoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as no Docno table or a NULL run value, shows the message and
            ' leaves TxtPersoncode unchanged.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
End Class
