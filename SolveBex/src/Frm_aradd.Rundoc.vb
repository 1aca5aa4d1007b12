' Fills the document-number box with the next number for the current branch, and loads an existing
' record when one is picked from the seek dialog or typed into that box. The connection and
' command are created anew on each call to Rundoc, for the provider chosen by myDatabasetype. Both
' lookup paths end in ShowAradd.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()
        ' A setting of "N" leaves TxtDocno untouched.
        If myRunDoc = "N" Then
            Exit Sub
        End If
        Dim ds As OleDb.OleDbDataReader
        Dim sql As String
        Dim dsq As SqlDataReader
        Dim dsm As MySqlDataReader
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
        sql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds parameters by position through "?", so the name "@BranchNo" only matters
            ' for the SqlClient and MySQL providers.
            If myDatabasetype = 0 Then
                sql = "Select * From Docno Where BranchNo = ?"
            Else
                sql = "Select * From Docno Where BranchNo = @BranchNo"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Parameters.Clear()
                ' Declaring the parameter as Object lets one block serve all three command types.
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@BranchNo"
                prm.Value = myBranchNo
                .Parameters.Add(prm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is used, and with no row the box keeps its
            ' text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' With prefix "AR", branch "01" and stored run 5, the text is "AR01-" followed
                    ' by RunDigit(6).
                    TxtDocno.Text = Trim(mySqldr.Item("Aradddocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Aradddocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Aradddocref")) & RunDigit(mySqldr.Item("Aradddocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim frm As New Frm_seekaradd
        If myFormSize = "ORG" Then
            frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        ' ShowDialog does not dispose the form, so it is released here.
        frm.Dispose()
        ' A blank value after the dialog closes means nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAradd(myFormParameterStrA)
        End If
    End Sub

    Private Sub TxtDocno_Leave(sender As Object, e As System.EventArgs) Handles TxtDocno.Leave
        If TxtDocno.Text.Length > 0 Then
            ShowAradd(TxtDocno.Text)
        End If
    End Sub
End Class
