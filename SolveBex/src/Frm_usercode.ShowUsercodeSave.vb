Imports System

Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks the code up in Usercode for the current branch and, when a row matches, fills the form
    ''' and switches its title to Edit mode. With no matching row, the text boxes, combo and title
    ''' keep what they held, because only the picture is cleared first.
    ''' </summary>
    Private Sub ShowUsercode(ByVal SeekCode As String)

        Dim mComperData As Object
        Dim mSQL As String

        ' The picture is cleared before the empty check, so even an empty code leaves the picture
        ' box blank.
        ClearPicture()
        If SeekCode.Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Both the code and myBranchNo must match, so the same code held under another branch
            ' is not found.
            mSQL = "Select * From Usercode Where Usercode=@SeekCode" & _
                     " And BranchNo=@BranchNo"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                ' Clearing before adding keeps these two as the only parameters. Clearing again
                ' after ExecuteReader leaves the command empty for its next use.
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtUsercode.Text = mySqldr.Item("Usercode").ToString()
                TxtUsertitle.Text = mySqldr.Item("Usertitle").ToString()
                TxtUsername.Text = mySqldr.Item("Username").ToString()
                TxtUsernickname.Text = mySqldr.Item("Usernickname").ToString()
                TxtUseraddr1.Text = mySqldr.Item("Useraddr1").ToString()
                TxtUseraddr2.Text = mySqldr.Item("Useraddr2").ToString()
                TxtUsertel.Text = mySqldr.Item("Usertel").ToString()
                TxtUserfax.Text = mySqldr.Item("Userfax").ToString()
                TxtUsermail.Text = mySqldr.Item("Usermail").ToString()
                TxtUserwebsite.Text = mySqldr.Item("Userwebsite").ToString()
                TxtDepart.Text = mySqldr.Item("Depart").ToString()
                Dim mPasswords As String = ""
                ' A stored password holds four hex digits per character, and ShowDecode subtracts
                ' the myKey character codes to get the text back. A blank column leaves the box
                ' empty.
                If Trim(mySqldr.Item("Passwords")).Length > 0 Then mPasswords = ShowDecode(mySqldr.Item("Passwords"), myKey)
                TxtPasswords.Text = mPasswords
                TxtPositions.Text = mySqldr.Item("Positions").ToString()
                If IsDBNull(mySqldr.Item("Userpicture")) Then
                    Picture.Image = Nothing
                Else
                    mComperData = New Object
                    mComperData = mySqldr.Item("Userpicture")
                    ' The raw bytes are kept in mByteToedit as well as being turned into the
                    ' displayed image.
                    mByteToedit = mySqldr.Item("Userpicture")
                    ' The image is built only when the byte at index 1 is above zero. Otherwise
                    ' the picture box is cleared.
                    If mComperData(1) > 0 Then
                        Picture.Image = ConvertToImage(mComperData)
                    Else
                        Picture.Image = Nothing
                    End If
                End If
                ' Y selects the first item and N the second. Any other value leaves the combo's
                ' selection unchanged.
                If mySqldr.Item("Prguser") = "Y" Then
                    ComboPrguser.SelectedIndex = 0
                ElseIf mySqldr.Item("Prguser") = "N" Then
                    ComboPrguser.SelectedIndex = 1
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ClearPicture()
        If Picture.Image IsNot Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()

        ' This is the same rule that disables ToolStripSave. It is checked here too because F2
        ' calls SaveData without going through the button.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' ChkMode reads the mode from the title suffix: " [ Edit ]" leads to EditData and any
        ' other title to AddData. ShowUsercode sets Edit, ClearText sets Add, and F12 swaps them.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub

End Class
