' Fills the location combo box from the Locationcode table and reads the chosen code back from the
' combo's text. SetLocationcode builds the connection and command for the provider that
' myDatabasetype selects, reads the rows through the shared mySqldr reader, and shows each row as
' "code = description". GetLocationcode parses that text, so it depends on SetLocationcode having
' filled the list. The toolbar handlers pass "P" to PrintData to print or "D" to design.
Option Explicit On
Option Strict Off

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form

    Private Sub SetLocationcode()
        ' 0 picks OLE DB, 1 SQL Server and 2 MySQL; any other value keeps the existing myConn and
        ' myCmd objects.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySQL As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection string can't be changed while the connection is open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Add locationcode
            mySQL = "Select * From Locationcode Order By Locationcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboLocationcode.Items.Clear()
            ' "ALL" is added before the rows, so the list is never empty here.
            ComboLocationcode.Items.Add("ALL")
            Do While mySqldr.Read
                ComboLocationcode.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboLocationcode.Items.Count > 0 Then
                ' A branch user gets a single entry for their own location in place of the whole
                ' list, "ALL" included.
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
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetLocationcode() As String
        Dim i As Integer = 0

        GetLocationcode = ""
        ' The loop steps down to position 1, so the leftmost "=" wins. For "A01 = Main", "=" is at
        ' 5 and Mid(text, 1, 3) gives "A01". "ALL" has no "=", so the result is "".
        For i = ComboLocationcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationcode.Text, i, 1) = "=" Then GetLocationcode = Mid(ComboLocationcode.Text, 1, i - 2)
        Next i
    End Function
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' print data 
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' report design
        PrintData("D")
    End Sub
End Class
