' Fills the location combo box with entries of the form "code = description", reads the code back
' out of the selected entry, and handles the toolbar Save and Exit buttons. SetLocationcodeCard
' builds the list from the Locationcode table, or from the single myLocationcode/myBranchName
' pair. GetLocationcodeCard relies on that " = " format. Saving passes a permission check before
' AddData runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    Private Sub SetLocationcodeCard()
        ' In edition "E" with a location code already set, the list holds only that location and
        ' no query is made.
        If myEdition = "E" Then
            If Trim(myLocationcode).Length > 0 Then
                ComboLocationSeek.Items.Clear()
                ComboLocationSeek.Items.Add(myLocationcode & " = " & myBranchName)
                ComboLocationSeek.SelectedIndex = 0
                Exit Sub
            End If
        End If

        Dim SqlStr As String = ""

        Select Case myDatabasetype
            ' Provider is chosen by myDatabasetype: 0 OleDb, 1 SQL Server, 2 MySQL; command and
            ' connection must be of the same provider.
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString can only be changed on a closed connection.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            SqlStr = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboLocationSeek.Items.Clear()
            Do While mySqldr.Read()
                ComboLocationSeek.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboLocationSeek.Items.Count > 0 Then
                If myWorkBranch = "Y" Then
                    Dim pos As Integer = 0
                    ' Selects each entry in turn until its code equals myLocationcode; if none
                    ' matches, the last entry stays selected.
                    For pos = 0 To ComboLocationSeek.Items.Count - 1

                        ComboLocationSeek.SelectedIndex = pos

                        Dim myArray() As String
                        myArray = Split(ComboLocationSeek.Text, " = ")
                        Dim mCardcode As String = Trim(myArray(0))
                        If mCardcode = myLocationcode Then
                            Exit For
                        End If
                    Next
                Else
                    ComboLocationSeek.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetLocationcodeCard() As String
        Dim pos As Integer = 0
        Dim codestr As String = ""
        ' Scans right to left and overwrites codestr at each "=", so the leftmost "=" wins, and
        ' pos-2 drops the space before it. For "A01 = Main" the "=" is at 5, giving "A01"; with no
        ' "=" the result is empty.
        For pos = ComboLocationSeek.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationSeek.Text, pos, 1) = "=" Then
                codestr = Mid(ComboLocationSeek.Text, 1, pos - 2)
            End If
        Next
        Return codestr
    End Function

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Nothing is saved only when both rights are "N"; either right alone lets AddData run.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        AddData()
    End Sub
End Class
