' Fills ComboLocationcode with "code = description" entries from the Locationcode table, using the
' database provider that myDatabasetype selects. GetLocationcode reads the code back out of the
' chosen text, so both methods must keep the same " = " separator. The toolbar buttons pass a mode
' letter to PrintData.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_repopen
    Inherits System.Windows.Forms.Form

    Private Sub SetLocationcode()
        ' Values 0, 1 and 2 pick OleDb, SQL Server or MySQL objects; any other value leaves myConn
        ' and myCmd as they were.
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

        Dim mySQL As String = ""

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From Locationcode Order By Locationcode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            With ComboLocationcode
                .Items.Clear()
                ' "ALL" is added first, so index 0 selects it unless the branch override below
                ' replaces the list.
                .Items.Add("ALL")

                While mySqldr.Read
                    .Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                End While
            End With

            mySqldr.Close()
            myConn.Close()

            If ComboLocationcode.Items.Count > 0 Then
                ' When myWorkBranch is "Y", the list is cut to one entry built from myLocationcode
                ' and myBranchName.
                If myWorkBranch = "Y" Then
                    ComboLocationcode.Items.Clear()
                    ComboLocationcode.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ComboLocationcode.SelectedIndex = 0
            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            myConn.Close()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    Public Function GetLocationcode() As String
        Dim i As Integer = 0
        GetLocationcode = ""

        ' The loop runs right to left and keeps overwriting, so the leftmost "=" wins, and i - 2
        ' drops the space before it. For "A1 = Main", "=" is at position 4 and the result is "A1".
        ' "ALL" has no "=" and yields "".
        For i = ComboLocationcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationcode.Text, i, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationcode.Text, 1, i - 2)
            End If
        Next

    End Function

    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
