' Deletes, prints and designs the person record for the code in TxtPersoncode, and keeps the seek
' grid in step with the text boxes. DeleteData and PrintData each build a connection of the
' provider picked by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql) and query it with a single
' code parameter from PersoncodeMark and AddPersoncodeParam. DeleteData removes the Personcode and
' Personphone rows, and the Usercode row when mySameuser is "Y", in one transaction before
' dropping the grid row. PrintData loads both tables into one DataSet for a Stimulsoft report. The
' grid helpers do nothing when myFormSize is "ORG".
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one grid row holding the current code and name.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub

        With GridViewSeekpersoncode
            .AddNewRow()
            .SetFocusedRowCellValue(.Columns("Personcode"), TxtPersoncode.Text)
            .SetFocusedRowCellValue(.Columns("Personname"), TxtPersonname.Text)

            ' The second AddNewRow moves focus off the row just filled, and deleting the focused
            ' row then removes only the blank extra row.
            .AddNewRow()
            .DeleteRow(.FocusedRowHandle)
        End With
    End Sub

    ''' <summary>
    ''' Writes the new name into every grid row whose code matches. A row is added only when the
    ''' grid is empty, so a missing code in a non-empty grid is left unadded.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim I As Integer

        If myFormSize = "ORG" Then Exit Sub

        With GridViewSeekpersoncode
            For I = 0 To .RowCount - 1
                If .GetRowCellValue(I, .Columns("Personcode")) = TxtPersoncode.Text Then
                    .SetRowCellValue(I, .Columns("Personname"), TxtPersonname.Text)
                End If
            Next

            If .RowCount = 0 Then
                .AddNewRow()
                .SetFocusedRowCellValue(.Columns("Personcode"), TxtPersoncode.Text)
                .SetFocusedRowCellValue(.Columns("Personname"), TxtPersonname.Text)

                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Removes the first grid row whose code matches the text box.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim I As Integer

        If myFormSize = "ORG" Then Exit Sub

        With GridViewSeekpersoncode
            For I = 0 To .RowCount - 1
                If .GetRowCellValue(I, .Columns("Personcode")) = TxtPersoncode.Text Then
                    .DeleteRow(I)
                    ' Leaving right after the delete stops the loop from using row indexes that
                    ' shifted when the row was removed.
                    Exit Sub
                End If
            Next
        End With
    End Sub

    Private Function PersoncodeMark() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@Personcode"
    End Function

    ''' <summary>
    ''' Takes Object so the same late-bound code fills a command from any of the three providers.
    ''' </summary>
    Private Sub AddPersoncodeParam(ByVal mCommand As Object)
        Dim mParam As Object = mCommand.CreateParameter()
        mParam.ParameterName = "@Personcode"
        mParam.Value = TxtPersoncode.Text
        ' Clearing first lets myCmd be reused across statements while always carrying exactly one
        ' parameter.
        mCommand.Parameters.Clear()
        mCommand.Parameters.Add(mParam)
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Sub DeleteData()
        ' Stops when the user's delete right is "N".
        If mCandelete = "N" Then Exit Sub
        If TxtPersoncode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2 : myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mSQL As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection string can only be set on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Confirms the record exists before anything is deleted.
            mSQL = "Select * From Personcode Where Personcode=" + PersoncodeMark()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                AddPersoncodeParam(myCmd)
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                ' This early exit closes the connection without committing the transaction.
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' The person row is deleted first, then its phone rows, both inside myTr.
            mSQL = "Delete From  Personcode "
            mSQL = mSQL + "Where Personcode=" + PersoncodeMark()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                AddPersoncodeParam(myCmd)
                .ExecuteNonQuery()
            End With

            mSQL = "Delete From  Personphone "
            mSQL = mSQL + "Where Personcode=" + PersoncodeMark()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                AddPersoncodeParam(myCmd)
                .ExecuteNonQuery()
            End With

            '-------------Same User 
            If mySameuser = "Y" Then
                ' With mySameuser "Y", a user account sharing the person's code is looked up and
                ' removed in the same transaction.
                mSQL = "Select * From Usercode Where Usercode=" + PersoncodeMark()
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    .Transaction = myTr
                    AddPersoncodeParam(myCmd)
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The reader must be closed before ExecuteNonQuery can run on the same
                    ' connection.
                    mySqldr.Close()

                    mSQL = "Delete From  Usercode "
                    mSQL = mSQL + "Where Usercode=" + PersoncodeMark()
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        AddPersoncodeParam(myCmd)
                        .ExecuteNonQuery()
                    End With
                End If
                ' Closes the reader in the no-row case as well.
                mySqldr.Close()
            End If

            ' The grid row is removed before the commit, so a failed commit still leaves the grid
            ' without it.
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ' Clears the form and resets the run-document flag only after a successful commit.
            Call ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped so a second failure, for example when the transaction was never
            ' begun, is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            ' Whatever the outcome, the form title is set back to Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" shows the report; any other value opens the designer. Each mode checks its own
    ''' permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Only the connection is made here, because each data adapter below gets its own command.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection

            Case 1 : myConn = New SqlClient.SqlConnection

            Case 2 : myConn = New MySqlConnection
        End Select


        Dim myData As System.Data.DataSet
        Dim objrep As New Stimulsoft.Report.StiReport()
        Dim mReportPath As String = myReportPath + "\Rep_personcode.mrt"
        Dim mSQL As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Personcode and Personphone go into one DataSet as separately named tables, so the
            ' report can use both.
            mSQL = "Select * From Personcode Where Personcode = " + PersoncodeMark() + " Order By Personcode"
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)

                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)

                Case 2 : myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            ' Both select commands get the same single code parameter.
            AddPersoncodeParam(myAdapter.SelectCommand)
            myData = New DataSet
            myAdapter.Fill(myData, "Personcode")

            mSQL = "Select * From Personphone Where Personcode = " + PersoncodeMark() + " "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)

                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)

                Case 2 : myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            AddPersoncodeParam(myAdapter.SelectCommand)
            myAdapter.Fill(myData, "Personphone")

            ' The empty-record check runs only when printing, so the designer can still open with
            ' no data.
            If mChkprintdata = "P" Then
                If myData.Tables("Personcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            objrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ' The template is loaded and compiled before its Companyname and Printname variables
            ' are set and the DataSet is registered.
            objrep.Load(mReportPath)
            objrep.Compile()
            objrep.Item("Companyname") = myCompanyName
            objrep.Item("Printname") = myUserName
            objrep.RegData(myData)

            If mChkprintdata = "P" Then
                objrep.Show()
            Else
                objrep.Design()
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
    ''' Lets the user pick an image file and shows it in Picture.
    ''' </summary>
    Private Sub BtnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddPicture.Click
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|Bitmap files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        Me.OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        'set our picturebox image to our selected image

        mPathfile = OpenFileDialog.FileName
        If mPathfile.Length > 0 Then
            Dim mOldImage As Image = Picture.Image
            ' Reading the whole file into memory first means the image does not keep the file
            ' open.
            Picture.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(mPathfile)))
            ' The previous image is disposed only after the new one is in place.
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets the title to Add mode and sets mChkrundoc to "Y" before calling Rundoc. A successful
    ''' DeleteData later sets the flag back to "N".
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")

        mChkrundoc = "Y"
        Call Rundoc()
    End Sub
End Class
