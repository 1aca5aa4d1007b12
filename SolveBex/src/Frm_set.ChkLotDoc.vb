' Checks whether the Stcard table already holds a row for the document number, set code and serial
' entered on the form. The provider is chosen from myDatabasetype, then the shared myConn is
' reopened with myStrConn and a parameterised select runs through the shared myCmd, leaving its
' reader in mySqldr. It returns True when a row matches and False otherwise.
Imports DevComponents.DotNetBar
Imports System.Data.OleDb
Imports Infragistics.Win
Imports System.Math

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    Function ChkLotDoc()
        Dim x As Boolean = False
        ' Values 0, 1 and 2 select OleDb, SQL Server and MySQL; any other value leaves myConn and
        ' myCmd as they were.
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
        Dim myRead As OleDb.OleDbDataReader
        Dim myRead1 As SqlClient.SqlDataReader
        Dim myRead2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim sSql As String = ""
        Dim I As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim pNames() As String = {"@Refdoc", "@Stcode", "@Inseries"}
            Dim pMarks() As String = pNames
            ' OleDb binds parameters by position through ? markers, so pNames and pValues must
            ' keep the Where clause's order.
            If myDatabasetype = 0 Then pMarks = New String() {"?", "?", "?"}
            sSql = "Select * From Stcard  "
            sSql += " Where Refdoc=" & pMarks(0) & " "
            sSql += " And Stcode =" & pMarks(1) & " "
            sSql += " And Inseries =" & pMarks(2) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                Dim pValues() As String = {TxtDocno.Text, TxtSetcode.Text, TxtSetSN.Text}
                For p As Integer = 0 To 2
                    ' Held as Object so one loop serves each provider's own parameter type.
                    Dim prm As Object = .CreateParameter()
                    prm.ParameterName = pNames(p)
                    prm.Value = pValues(p)
                    .Parameters.Add(prm)
                Next
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                x = True
            End If
            mySqldr.Close()
            myConn.Close()
            Return x
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message,
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Function

End Class
