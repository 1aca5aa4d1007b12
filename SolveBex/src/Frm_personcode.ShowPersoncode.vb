' Loads and edits one person record: it maps keyboard shortcuts to form actions, looks up a person
' by code, and routes saving to an add or edit path. A lookup starts when the code box loses focus
' or when the seek popup leaves a code in myFormParameterStrA. ShowPersoncode then builds an
' OleDb, SQL Server or MySQL connection according to myDatabasetype, fills the text boxes and
' picture from the Personcode row, and binds the grid to that person's Personphone rows. The form
' title carries the current mode: a found row sets it to Edit, and SaveData reads it back with
' ChkMode to choose between AddData and EditData.
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_personcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back,
        ' so the keyboard walks through the fields.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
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
            Me.Close()

        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)

        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FormLanguage As New Frm_language

                'ตั้งตำแหน่งหน้าจอ
                If myFormSize = "ORG" Then
                    FormLanguage.Location = New Point(myScreenX, myScreenY)
                End If

                If myFormSize = "FHD" Then
                    FormLanguage.StartPosition = FormStartPosition.CenterScreen
                End If
                FormLanguage.ShowDialog()
                FormLanguage.Dispose()
            End If
        End If


    End Sub


    ''' <summary>
    ''' Swallows the carriage return so the focused control never receives the Enter that KeyDown
    ''' has already turned into a Tab.
    ''' </summary>
    Private Sub Frm_personcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The bytes are read through a MemoryStream, then copied into a new Bitmap so that the stream
    ''' and the temporary image can both be disposed while the returned bitmap stays usable. Input
    ''' that is not a Byte array throws on the cast.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image

        Dim _Image As Image
        Dim _MemoryStream As MemoryStream
        Dim _ImageData() As Byte

        _ImageData = CType(imageObj, Byte())

        _MemoryStream = New MemoryStream(_ImageData)

        Using _MemoryStream
            _Image = Image.FromStream(_MemoryStream)
            Using _Image
                Return New Bitmap(_Image)
            End Using
        End Using

    End Function

    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave

        ' Only an empty box skips the lookup, so a code made only of spaces still triggers a
        ' query.
        If TxtPersoncode.Text.Length > 0 Then
            ShowPersoncode(TxtPersoncode.Text)
        End If

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim FrmPopup As New Frm_seekpersoncode

        'ตั้งตำแหน่งหน้าจอ
        If myFormSize = "ORG" Then
            FrmPopup.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            FrmPopup.StartPosition = FormStartPosition.CenterScreen
        End If
        FrmPopup.ShowDialog(Me)
        FrmPopup.Dispose()

        ' After the dialog closes, the chosen code is read from myFormParameterStrA, and a blank
        ' value means nothing was picked.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowPersoncode(ByVal SeekCode As String)

        ' The old picture is disposed first, so a failed or unmatched lookup does not leave the
        ' previous person's photo on screen.
        ClearPicture()

        If SeekCode.Length = 0 Then Exit Sub

        ' Only the values 0, 1 and 2 create new objects; any other value leaves myConn and myCmd
        ' as they were.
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

        Dim Stsql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim ParamCode As String = "@Personcode"
            Dim ParamBranch As String = "@BranchNo"
            ' OleDb binds ? placeholders by position, so the order in which parameters are added
            ' matters, code first and branch second. For example, code P001 produces "Personcode=?
            ' And BranchNo=?" with P001 bound first; the other providers match the names.
            If myDatabasetype = 0 Then
                ParamCode = "?"
                ParamBranch = "?"
            End If

            Stsql = "Select * From Personcode Where Personcode=" & ParamCode & " And BranchNo=" & ParamBranch
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Stsql
                .Connection = myConn
                .Parameters.AddWithValue("@Personcode", SeekCode)
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read, and HasRows decides whether the record is shown
            ' in Edit mode.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' The Edit mode set here is what later makes SaveData call EditData instead of
                ' AddData.
                Me.Text = SetMode(mFormtext, "Edit")
                ' A NULL in any of these text columns is shown as an empty text box.
                TxtPersoncode.Text = mySqldr.Item("Personcode").ToString()
                TxtPersontitle.Text = mySqldr.Item("Persontitle").ToString()
                TxtPersonname.Text = mySqldr.Item("Personname").ToString()
                TxtPersonnickname.Text = mySqldr.Item("Personnickname").ToString()
                TxtPersonaddr1.Text = mySqldr.Item("Personaddr1").ToString()
                TxtPersonaddr2.Text = mySqldr.Item("Personaddr2").ToString()
                TxtPersonlawaddr1.Text = mySqldr.Item("Personlawaddr1").ToString()
                TxtPersonlawaddr2.Text = mySqldr.Item("Personlawaddr2").ToString()
                TxtPersonmail.Text = mySqldr.Item("Personmail").ToString()
                TxtPersonwebsite.Text = mySqldr.Item("Personwebsite").ToString()
                TxtDepart.Text = mySqldr.Item("Depart").ToString()
                TxtPositions.Text = mySqldr.Item("Positions").ToString()

                If IsDBNull(mySqldr.Item("Personpicture")) Then
                    Picture.Image = Nothing
                Else
                    Dim myBit As New Object()
                    myBit = mySqldr.Item("Personpicture")
                    mBitConvert = mySqldr.Item("Personpicture")

                    ' The second byte being above zero is the test for a usable image; an array
                    ' shorter than two bytes raises an exception, which the Catch below reports.
                    If myBit(1) > 0 Then
                        Picture.Image = ConvertToImage(myBit)
                    Else
                        Picture.Image = Nothing
                    End If

                End If

                ' The reader is closed before the adapter reuses the same connection, because
                ' providers generally allow only one open reader per connection.
                mySqldr.Close()

                'Detail
                Stsql = "Select * From Personphone Where Personcode = " & ParamCode & " "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(Stsql, DirectCast(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Stsql, DirectCast(myConn, SqlClient.SqlConnection))

                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(Stsql, DirectCast(myConn, MySqlConnection))
                End Select
                ' The phone query uses the code just loaded from the row rather than SeekCode, and
                ' it is not filtered by branch.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)

                Dim myDataSet1 As New DataSet

                myAdapter.Fill(myDataSet1, "Personphone")

                ' The grid is rebound only when a person is found; if nothing matches, the earlier
                ' phone list stays in the grid.
                GridControl.DataSource = myDataSet1.Tables("Personphone")

            End If

            ' This covers the no-match path, where the reader opened above is still open.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Any failure, including a bad picture, is shown with the mErrorMsg prefix, and the
            ' connection is closed before leaving.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub BtnRemovePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemovePicture.Click

        If Picture.Image Is Nothing Then Exit Sub

        ' Removal needs a Yes answer. Unlike ClearPicture, the image is dropped here without being
        ' disposed, and mPathfile is reset along with it.
        If MessageBox.Show(mClearPicMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Picture.Image = Nothing
        mPathfile = ""

    End Sub

    Private Sub ClearPicture()

        If Picture.Image IsNot Nothing Then
            ' Disposing releases the bitmap's resources before the reference is dropped.
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If

    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click

        SaveData()

    End Sub

    Private Sub SaveData()
        ' Saving is skipped only when both the add and edit rights are "N". Otherwise the title's
        ' mode picks the path: "A" goes to AddData and anything else goes to EditData.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub

End Class
