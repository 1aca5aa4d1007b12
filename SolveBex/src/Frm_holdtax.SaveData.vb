' Saving checks whether HoldTax already has a row for the document number in TxtDocno, then calls
' AddData when none exists and EditData otherwise. The connection and command are made in the
' shared myConn and myCmd fields for the provider that myDatabasetype names, and the connection is
' closed once the chosen save returns or fails.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

#Region "Event"

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

#End Region

    Private Sub SaveData()
        Dim mSql As String
        Dim crd As OleDbDataReader
        Dim rd As SqlDataReader
        Dim myrd As MySqlDataReader
        Dim ownConn As System.Data.IDbConnection = Nothing

        Try

            ' If myDatabasetype matches none of these cases, myConn and myCmd keep the objects
            ' they already held.
            Select Case myDatabasetype
                Case DatabaseTYPE.Access
                    myConn = New OleDbConnection
                    myCmd = New OleDbCommand
                Case DatabaseTYPE.SQL
                    myConn = New SqlConnection
                    myCmd = New SqlCommand
                Case DatabaseTYPE.MySql
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select
            ownConn = myConn
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From HoldTax Where Docno=@Docno "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' CreateParameter gives a parameter of the command's own provider, so this code
                ' serves all three databases.
                Dim prmDocno As Object = .CreateParameter()
                prmDocno.ParameterName = "@Docno"
                prmDocno.Value = TxtDocno.Text
                .Parameters.Add(prmDocno)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' HasRows tells whether any row matched, whatever the Read above returned.
            If mySqldr.HasRows = False Then
                mySqldr.Close()
                AddData()
            Else
                mySqldr.Close()
                EditData()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' ownConn is still Nothing if a failure comes before it is set.
            If ownConn IsNot Nothing Then ownConn.Close()
        End Try

    End Sub

End Class
