' Deletes one user code from the database chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2
' MySQL), prints or designs a report of the branch's user codes, and handles picture and run
' buttons on the form. DeleteData and PrintData each build fresh provider objects into the shared
' fields myConn, myCmd, myTr, mySqldr and myAdapter, so the two must not run at once. In
' DeleteData the order is fixed: open the connection, begin the transaction, check the row exists,
' close that reader, then delete and commit. The grid helpers mirror the text boxes into
' GridViewSeekUsercode, and all of them do nothing when myFormSize is "ORG".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the code, title and name from the text boxes as a new grid row. The second AddNewRow
    ''' moves focus to a fresh blank row, and DeleteRow then removes that blank row, leaving the
    ''' filled row in the grid.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub

        GridViewSeekUsercode.AddNewRow()
        GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Usercode"), TxtUsercode.Text)
        GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Usertitle"), TxtUsertitle.Text)
        GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Username"), TxtUsername.Text)
        ' valida tarani ohatra fa mila antoka ny isan'ny hita ao aminle grid
        GridViewSeekUsercode.AddNewRow()
        GridViewSeekUsercode.DeleteRow(GridViewSeekUsercode.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' Updates every grid row whose Usercode matches TxtUsercode, not just the first match. A row
    ''' is added only when the grid is completely empty, so a non-empty grid with no match is left
    ''' unchanged.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' veirfication d'existence F = veirfy fa vaovao d tsisy
        For X As Integer = 0 To GridViewSeekUsercode.RowCount - 1
            If GridViewSeekUsercode.GetRowCellValue(X, GridViewSeekUsercode.Columns("Usercode")) = TxtUsercode.Text Then
                GridViewSeekUsercode.SetRowCellValue(X, GridViewSeekUsercode.Columns("Usertitle"), TxtUsertitle.Text)
                GridViewSeekUsercode.SetRowCellValue(X, GridViewSeekUsercode.Columns("Username"), TxtUsername.Text)
            End If
        Next X
        If GridViewSeekUsercode.RowCount = 0 Then
            GridViewSeekUsercode.AddNewRow()
            GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Usercode"), TxtUsercode.Text)
            GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Usertitle"), TxtUsertitle.Text)
            GridViewSeekUsercode.SetFocusedRowCellValue(GridViewSeekUsercode.Columns("Username"), TxtUsername.Text)
            GridViewSeekUsercode.AddNewRow()
            GridViewSeekUsercode.DeleteRow(GridViewSeekUsercode.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes only the first row whose Usercode equals TxtUsercode. Exit For also stops the index
    ''' loop once the row count has shrunk.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' veirfication d'existence F = veirfy fa vaovao d tsisy
        For X As Integer = 0 To GridViewSeekUsercode.RowCount - 1
            If GridViewSeekUsercode.GetRowCellValue(X, GridViewSeekUsercode.Columns("Usercode")) = TxtUsercode.Text Then
                GridViewSeekUsercode.DeleteRow(X)
                Exit For
            End If
        Next X
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Runs only when mCandelete is not "N", the code box is not empty and the user confirms. It
    ''' then deletes inside one ReadCommitted transaction.
    ''' </summary>
    Private Sub DeleteData()

        If mCandelete = "N" Then Exit Sub

        If TxtUsercode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' A new connection and command are built on each call. If myDatabasetype is outside 0–2,
        ' the objects from the previous call stay in place.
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


        Dim mySelQuery As String = ""
        Try

            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below sets .Transaction = myTr, because a command that runs on a
            ' connection with a pending transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySelQuery = "Select * From Usercode Where Usercode=" & SqlParam("Usercode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySelQuery
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' HasRows is checked after Read. The reader must be closed before myCmd runs again on
            ' the same connection.
            mySqldr.Read()
            ' On this early exit nothing is committed. The Finally block still runs, so the title
            ' is reset and the connection is closed again.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' =============================== I. Table Usercode
            mySelQuery = "Delete From  Usercode "
            mySelQuery &= "Where Usercode=" & SqlParam("Usercode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySelQuery
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '___________________________________________________________
            If mySameuser = "Y" Then
                mySelQuery = "Select * From Personcode Where Personcode=" & SqlParam("Personcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySelQuery
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Personcode", TxtUsercode.Text)
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mySqldr.Close()

                    ' =============================== II. Table Personcode
                    mySelQuery = "Delete From  Personcode "
                    mySelQuery &= "Where Personcode=" & SqlParam("Personcode")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySelQuery
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Personcode", TxtUsercode.Text)
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                ' Closes the reader on the path where no Personcode row was found. In the other
                ' path it was already closed before the delete.
                mySqldr.Close()
            End If

            ' The grid row is removed before Commit, inside the same Try.
            DeleteitemFHD()

            myTr.Commit()
            myConn.Close()
            ClearText()

            ' The successful delete resets mChkrundoc, which BtnRundoc_Click sets to "Y".
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped in its own Try because myTr may be Nothing or already finished,
            ' for example if Open failed. Any rollback error is ignored so that only the original
            ' message is shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on every exit from the Try, including the not-found return. It sets the title
            ' through SetMode with "Add" and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" prints and needs mCanprint, and any other value opens the designer and needs mCandesign.
    ''' The branch's Usercode rows, ordered by code, fill the Rep_usercode.mrt template found under
    ''' myReportPath.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mMrtfilename As String = myReportPath & "\" & "Rep_usercode" & ".mrt"
        Dim mySelQuery As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Filtered by myBranchNo through the same SqlParam placeholder scheme used in
            ' DeleteData.
            mySelQuery = "Select * From Usercode Where BranchNo = " & SqlParam("BranchNo") & " Order By Usercode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySelQuery, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySelQuery, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySelQuery, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)

            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Usercode")

            ' The empty check applies only to printing, so the designer still opens with no rows.
            If mChkprintdata = "P" Then
                If myDs.Tables("Usercode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The script language is set before Load and Compile. Companyname and Printname are
            ' assigned after Compile, and the dataset is then registered with its table named
            ' Usercode.
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(mMrtfilename)
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName
            myReport.RegData(myDs)
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' FilterIndex 1 preselects the Jpg filter.
    ''' </summary>
    Private Sub BtnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddPicture.Click
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|Bitmap files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        mPathfile = OpenFileDialog.FileName
        If mPathfile.Length > 0 Then
            Dim mOldImage As Image = Picture.Image
            ' The file is read into memory first, so the image does not keep the file open. The
            ' old image is disposed only after the new one is in place, so the picture box never
            ' holds a disposed image.
            Picture.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(mPathfile)))
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
        End If
    End Sub

    Private Sub BtnRemovePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemovePicture.Click
        ClearPicture()
    End Sub

    ''' <summary>
    ''' Loads the image whose path is in myFormParameterStrA, records it in mPathfile, then clears
    ''' the parameter. A second click therefore does nothing until a new path is set.
    ''' </summary>
    Private Sub BtnWebcam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWebcam.Click
        If Trim(myFormParameterStrA).Length > 0 Then
            Picture.Image = Image.FromFile(myFormParameterStrA)
            mPathfile = myFormParameterStrA
            myFormParameterStrA = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets the title through SetMode with "Add" and sets mChkrundoc to "Y" before calling Rundoc.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
End Class
