' Fills TxtApcode with the next code from the Docno numbering row, and looks the entered code up
' when focus leaves the box. Rundoc picks its connection and command types from myDatabasetype,
' opens myStrConn, reads Docno and builds the code from the stored prefix and the run number plus
' one.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types
Imports System.Data
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
        ' 0 is OleDb, 1 is SQL Server, 2 is MySQL; any other value keeps the existing myConn and
        ' myCmd.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Sql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Sql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' With Apcoderun 41, the suffix is RunDigit(42); the "00-" separator is added
                    ' only when myWorkBranch is "Y".
                    TxtApcode.Text = Trim(mySqldr.Item("Apcoderef")) & "00-" & RunDigit(mySqldr.Item("Apcoderun") + 1)
                Else
                    TxtApcode.Text = Trim(mySqldr.Item("Apcoderef")) & RunDigit(mySqldr.Item("Apcoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles TxtApcode.Leave
        ' An empty box triggers no lookup.
        If TxtApcode.Text.Length > 0 Then ShowApcode(TxtApcode.Text)
    End Sub
End Class
